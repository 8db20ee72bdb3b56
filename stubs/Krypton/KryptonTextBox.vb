' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonTextBox is a TextBox; its TextBox property is the control itself.

Namespace Krypton.Toolkit

    Public Class KryptonTextBox
        Inherits TextBox

        Public ReadOnly Property TextBox As TextBox
            Get
                Return Me
            End Get
        End Property

    End Class

End Namespace
