' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonComboBox is a ComboBox that accepts the designer's BeginInit/EndInit.

Namespace Krypton.Toolkit

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
