' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonGroup is a Panel whose inner Panel, docked to fill it, holds the child controls.

Namespace Krypton.Toolkit

    Public Class KryptonGroup
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Panel = New KryptonGroupPanel()
            Panel.Dock = DockStyle.Fill
            Controls.Add(Panel)
        End Sub

        Public ReadOnly Property Panel As KryptonGroupPanel

        ''' <summary>
        ''' Border settings are only stored here; this stub draws no border or rounding, unlike
        ''' Krypton's group, which paints them.
        ''' </summary>
        Public ReadOnly Property StateCommon As New GroupStateCommon()

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class KryptonGroupPanel
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class GroupStateCommon

        Public ReadOnly Property Border As New GroupBorder()

    End Class

    Public Class GroupBorder

        Public Property DrawBorders As PaletteDrawBorders

        Public Property Rounding As Single

    End Class

End Namespace
