' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonDropButton is a Button that opens its KryptonContextMenu when clicked.

Namespace Krypton.Toolkit

    Public Class KryptonDropButton
        Inherits Button

        Public Sub New()
            Values = New ButtonValues(Me)
        End Sub

        Public ReadOnly Property Values As ButtonValues

        Public Property KryptonContextMenu As KryptonContextMenu

        Public Property DropDownOrientation As VisualOrientation

        Public Property Splitter As Boolean

        ''' <summary>
        ''' Splitter and DropDownOrientation are ignored here: any click opens the menu below the
        ''' button, unlike Krypton's split and oriented drop-down.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If KryptonContextMenu IsNot Nothing Then
                KryptonContextMenu.Show(Me, New Point(0, Height))
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x As Integer = Width - 12
            Dim y As Integer = Height \ 2 - 1
            Dim arrow As Point() = {New Point(x, y), New Point(x + 6, y), New Point(x + 3, y + 3)}
            Dim arrowColor As Color = If(Values.DropDownArrowColor.HasValue AndAlso Not Values.DropDownArrowColor.Value.IsEmpty, Values.DropDownArrowColor.Value, ForeColor)
            If Not Enabled Then arrowColor = SystemColors.GrayText
            Using brush As New SolidBrush(arrowColor)
                e.Graphics.FillPolygon(brush, arrow)
            End Using
        End Sub

    End Class

End Namespace
