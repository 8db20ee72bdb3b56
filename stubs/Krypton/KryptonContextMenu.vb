' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonContextMenu is shown as a ContextMenuStrip built from its items each time it opens.

Namespace Krypton.Toolkit

    Public Class KryptonContextMenu
        Inherits System.ComponentModel.Component

        Private _strip As ContextMenuStrip

        Public ReadOnly Property Items As New List(Of KryptonContextMenuItemBase)

        Friend Sub Show(owner As Control, location As Point)
            If _strip IsNot Nothing Then _strip.Dispose()
            _strip = New ContextMenuStrip()
            For Each item As KryptonContextMenuItemBase In Items
                item.AddTo(_strip.Items)
            Next
            _strip.Show(owner, location)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _strip IsNot Nothing Then
                _strip.Dispose()
                _strip = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public MustInherit Class KryptonContextMenuItemBase

        Friend MustOverride Sub AddTo(target As ToolStripItemCollection)

    End Class

    Public Class KryptonContextMenuHeading
        Inherits KryptonContextMenuItemBase

        Public Property Text As String = String.Empty

        ''' <summary>
        ''' ExtraText is never shown in this stub, which draws only Text as a bold label above a
        ''' separator, unlike Krypton, which shows it in the heading too.
        ''' </summary>
        Public Property ExtraText As String = String.Empty

        Friend Overrides Sub AddTo(target As ToolStripItemCollection)
            Dim heading As New ToolStripLabel(Text)
            heading.Font = New Font(heading.Font, FontStyle.Bold)
            target.Add(heading)
            target.Add(New ToolStripSeparator())
        End Sub

    End Class

    Public Class KryptonContextMenuItems
        Inherits KryptonContextMenuItemBase

        Public Property Text As String = String.Empty

        Public ReadOnly Property Items As New List(Of KryptonContextMenuItemBase)

        Friend Overrides Sub AddTo(target As ToolStripItemCollection)
            For Each item As KryptonContextMenuItemBase In Items
                item.AddTo(target)
            Next
        End Sub

    End Class

    Public Class KryptonContextMenuItem
        Inherits KryptonContextMenuItemBase

        Private _checkState As CheckState = CheckState.Unchecked

        Public Event CheckedChanged As EventHandler

        Public Event CheckStateChanged As EventHandler

        Public Property Text As String = String.Empty

        Public Property CheckOnClick As Boolean

        Public Property Visible As Boolean = True

        Public Property Tag As Object

        Public Property Checked As Boolean
            Get
                Return _checkState <> CheckState.Unchecked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return _checkState
            End Get
            Set(value As CheckState)
                If value = _checkState Then Exit Property
                Dim wasChecked As Boolean = Checked
                _checkState = value
                If Checked <> wasChecked Then RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Sub AddTo(target As ToolStripItemCollection)
            If Not Visible Then Exit Sub
            Dim menuItem As New ToolStripMenuItem(Text)
            menuItem.CheckState = CheckState
            AddHandler menuItem.Click, AddressOf MenuItem_Click
            target.Add(menuItem)
        End Sub

        Private Sub MenuItem_Click(sender As Object, e As EventArgs)
            If CheckOnClick Then Checked = Not Checked
        End Sub

    End Class

End Namespace
