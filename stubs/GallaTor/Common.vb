' Stand-in for small GallaTor libraries (GallaTor.Extensions, GallaTor.Common; GallaTor framework,
' not to be had here), and the GallaTor namespaces the library imports without using a type of them.
Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace GallaTor.Extensions

    Public Module StringExtensions

        <Extension>
        Public Function ToFormatInvariant(format As String, ParamArray args() As Object) As String
            Return String.Format(CultureInfo.InvariantCulture, format, args)
        End Function

    End Module

End Namespace

Namespace GallaTor.Common

    ''' <summary>Plain stand-in of the web browser: it reports the address it was given.</summary>
    Public NotInheritable Class Navigateur

        Private Sub New()
        End Sub

        Public Shared Function OpenUrl(url As String) As IDisposable
            Console.WriteLine("Navigateur: " & url)
            Return Nothing
        End Function

    End Class

End Namespace

Namespace GallaTor.ComponentModel
    Public Module GallaTorComponentModelPlaceholder
    End Module
End Namespace
