' Stand-in for the GallaTor.Winforms.KryptonToolkit.Controls library (GallaTor framework, not to
' be had here): the base user control and the labeled controls the library's selectors and forms
' use, built on plain Windows Forms controls.
Imports System.ComponentModel
Imports GallaTor.UI.Core

Namespace GallaTor.Winforms.KryptonToolkit.Controls

    Public Enum BackStyleType
        Standard
        NormalBackStyle
        Transparent
        Opaque
        Palette
        ColorGradient
        LabelControlGroup
        LabelOnPanel
        LightGrey
        TextBoxPanel
        St_TaskBlockStandalone
    End Enum

    Public Class KryptonUserControl
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>The application-wide provider, set once by the host at start.</summary>
        Public Shared Property Services As IServiceProvider

        Public Property BackStyleType As BackStyleType

        Public ReadOnly Property IsDesignerHosted As Boolean
            Get
                Return LicenseManager.UsageMode = LicenseUsageMode.Designtime OrElse (Site IsNot Nothing AndAlso Site.DesignMode)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ''' <summary>A title label beside a drop-down list of combo items.</summary>
    Public Class LabeledComboBox
        Inherits KryptonUserControl

        Private ReadOnly _Label As New Label With {.Dock = DockStyle.Left, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _Combo As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
        Private _Selecting As Boolean
        Private _Selected As Object

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Controls.Add(_Combo)
            Controls.Add(_Label)
            Height = _Combo.Height
            AddHandler _Combo.SelectedIndexChanged, Sub() If Not _Selecting Then OnSelection()
        End Sub

        Public Property Titre As String
            Get
                Return _Label.Text
            End Get
            Set(value As String)
                _Label.Text = value
            End Set
        End Property

        Public Property ShowLabel As Boolean
            Get
                Return _Label.Visible
            End Get
            Set(value As Boolean)
                _Label.Visible = value
            End Set
        End Property

        Public Property ListeEnabled As Boolean
            Get
                Return _Combo.Enabled
            End Get
            Set(value As Boolean)
                _Combo.Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Text is ignored in this stub, whereas a Windows Forms control keeps the text it
        ''' is given; reading it gives the text of the selected list item.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return _Combo.Text
            End Get
            Set(value As String)
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _Combo.Items.Count
            End Get
        End Property

        Public ReadOnly Property SelectedModel As Object
            Get
                Return CType(_Combo.SelectedItem, IComboItem)?.Model
            End Get
        End Property

        Public Property SelectedValue As Object
            Get
                Return CType(_Combo.SelectedItem, IComboItem)?.Key
            End Get
            Set(value As Object)
                For i As Integer = 0 To _Combo.Items.Count - 1
                    If Object.Equals(CType(_Combo.Items(i), IComboItem).Key, value) Then
                        SelectIndex(i)
                        Exit For
                    End If
                Next
            End Set
        End Property

        Public Function GiveSelectedModel(Of T)() As T
            Dim model As Object = SelectedModel
            If model Is Nothing Then Return Nothing
            Return DirectCast(model, T)
        End Function

        Public Sub Initialize(items As IEnumerable)
            _Selecting = True
            _Combo.Items.Clear()
            For Each item As IComboItem In items
                _Combo.Items.Add(item)
            Next
            SelectIndex(-1)
        End Sub

        Public Sub Initialize(items As IEnumerable, selectedKey As Object)
            Initialize(items)
            SelectedValue = selectedKey
        End Sub

        Public Sub Clear()
            _Selecting = True
            _Combo.Items.Clear()
            SelectIndex(-1)
        End Sub

        Public Sub SelectFirstItem()
            If _Combo.Items.Count > 0 Then SelectIndex(0)
        End Sub

        Private Sub SelectIndex(index As Integer)
            _Selecting = True
            _Combo.SelectedIndex = index
            _Selecting = False
            OnSelection()
        End Sub

        ''' <summary>Raises ValueChanged only when the selected item really changed.</summary>
        Private Sub OnSelection()
            If Object.Equals(_Selected, _Combo.SelectedItem) Then Exit Sub
            _Selected = _Combo.SelectedItem
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>Grid images keyed by marker.</summary>
    Public Class DataGridViewIconSet
        Inherits Dictionary(Of Object, Image)

        Public Sub AddImage(key As Object, image As Image)
            Me(key) = image
        End Sub

        Public Sub AddIcon(key As Object, icon As Icon)
            Me(key) = icon.ToBitmap()
        End Sub

    End Class

End Namespace
