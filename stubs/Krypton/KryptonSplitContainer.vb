' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonSplitContainer is a SplitContainer. SplitterPanel is sealed, so Panel1 and Panel2 are
' panels that fill the real splitter panels and accept the designer's BeginInit/EndInit.

Namespace Krypton.Toolkit

    Public Class KryptonSplitContainer
        Inherits SplitContainer

        Public Sub New()
            Panel1 = New KryptonSplitterPanel()
            Panel1.Dock = DockStyle.Fill
            MyBase.Panel1.Controls.Add(Panel1)
            Panel2 = New KryptonSplitterPanel()
            Panel2.Dock = DockStyle.Fill
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub

        Public Shadows ReadOnly Property Panel1 As KryptonSplitterPanel

        Public Shadows ReadOnly Property Panel2 As KryptonSplitterPanel

        Public Property SeparatorStyle As SeparatorStyle

    End Class

    Public Class KryptonSplitterPanel
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
