' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonLinkLabel is a LinkLabel; Values.Text and Text are the same value.

Namespace Krypton.Toolkit

    Public Class KryptonLinkLabel
        Inherits LinkLabel

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            BindingClearing.Follow(Me)
        End Sub

        Public Sub New()
            AutoSize = True
            Values = New LabelValues(Me)
        End Sub

        Public ReadOnly Property Values As LabelValues

        Public Property LabelStyle As LabelStyle

    End Class

End Namespace
