' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonPanel is a Panel that accepts the designer's BeginInit/EndInit.

Namespace Krypton.Toolkit

    Public Class KryptonPanel
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Property PanelBackStyle As PaletteBackStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
