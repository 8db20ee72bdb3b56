' Event arguments carrying a Tiers identifier, with a display form that is empty when no
' identifier was given.
Imports Lordaren.Legacy.Core.Logic
Imports Lordaren.InterServices.Objets
Namespace Controls
Public NotInheritable Class TiersEventArgs : Inherits EventArgs

#Region " CONSTRUCTEUR "
    Public Sub New(ByVal numeroTiers As IdentifiantTiers)
        _NumeroTiers = numeroTiers
    End Sub
#End Region

#Region " DECLARATIONS DES VARIABLES "

    Private _NumeroTiers As IdentifiantTiers

#End Region

#Region " PROPRIETES "
    Public ReadOnly Property NumeroTiers() As IdentifiantTiers
        Get
            Return _NumeroTiers
        End Get
    End Property

    ''' <summary>
    ''' Returns String.Empty rather than Nothing for a missing identifier, so handlers can display
    ''' it directly.
    ''' </summary>
    Public ReadOnly Property FormattedNumeroTiers() As String
        Get
            If Not NumeroTiers Is Nothing Then
                Return NumeroTiers.ToString()
            End If
            Return String.Empty
        End Get
    End Property
#End Region

End Class
End Namespace
