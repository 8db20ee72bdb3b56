' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonWrapLabel is a Label.

Namespace Krypton.Toolkit

    Public Class KryptonWrapLabel
        Inherits Label

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            BindingClearing.Follow(Me)
        End Sub

        Public Property LabelStyle As LabelStyle

    End Class

End Namespace
