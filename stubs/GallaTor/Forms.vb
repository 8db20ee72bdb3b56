' Stand-in for the GallaTor.Winforms.KryptonToolkit.Forms library and the GallaTor types its base
' form uses (GallaTor framework, not to be had here): the base form of every screen, with its
' banner, status strip, loading hooks and counting, and the framework's data grid.
Imports System.ComponentModel
Imports GallaTor.Data
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.Core

Namespace GallaTor.Winforms.Core

    Public Enum InitialFormPosition
        CenterParent
        CenterScreenOnScreen
    End Enum

End Namespace

Namespace GallaTor.UI.Core

    Public Enum FormIcons
        Information
        Loupe
        Import
    End Enum

End Namespace

Namespace GallaTor.Data

    Public Class BeginExecQueryEventArgs
        Inherits EventArgs
    End Class

    Public Class BeginLoadDataEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A data source that tells when it starts a query and when it starts reading the data.</summary>
    Public Interface IDataLoadNotifier
        Event BeginExecQuery As EventHandler(Of BeginExecQueryEventArgs)
        Event BeginLoadData As EventHandler(Of BeginLoadDataEventArgs)
    End Interface

End Namespace

Namespace GallaTor.Winforms.KryptonToolkit.Forms

    Public Class BaseForm
        Inherits Form

        Private ReadOnly _Services As IServiceProvider
        Private ReadOnly _Banniere As New Panel With {.Dock = DockStyle.Top, .Height = 56, .BackColor = Color.White, .Visible = False}
        Private ReadOnly _BanniereTitre As New Label With {.Location = New Point(64, 6), .AutoSize = True, .Font = New Font("Arial", 11.0!, FontStyle.Bold)}
        Private ReadOnly _BanniereTexte As New Label With {.Location = New Point(64, 30), .AutoSize = True}
        Private ReadOnly _BanniereImage As New PictureBox With {.Location = New Point(8, 4), .Size = New Size(48, 48), .SizeMode = PictureBoxSizeMode.Zoom}
        Private ReadOnly _Status As New StatusStrip With {.Visible = False}
        Private ReadOnly _StatusInfo As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private _Loaded As Boolean

        ''' <summary>Raised once, when the form is first shown.</summary>
        Public Event FormLoaded As EventHandler

        Public Sub New()
            _Banniere.Controls.AddRange(New Control() {_BanniereTitre, _BanniereTexte, _BanniereImage})
            _Status.Items.Add(_StatusInfo)
            Controls.Add(_Banniere)
            Controls.Add(_Status)
        End Sub

        Public Sub New(services As IServiceProvider)
            Me.New()
            _Services = services
        End Sub

        Public ReadOnly Property Services As IServiceProvider
            Get
                Return _Services
            End Get
        End Property

        Public ReadOnly Property IsDesignerHosted As Boolean
            Get
                Return LicenseManager.UsageMode = LicenseUsageMode.Designtime OrElse (Site IsNot Nothing AndAlso Site.DesignMode)
            End Get
        End Property

        Public Property ShowStatusStrip As Boolean
            Get
                Return _Status.Visible
            End Get
            Set(value As Boolean)
                _Status.Visible = value
            End Set
        End Property

        Public Property ShowSizeGrip As Boolean
            Get
                Return _Status.SizingGrip
            End Get
            Set(value As Boolean)
                _Status.SizingGrip = value
            End Set
        End Property

        Public Property ShowBanniere As Boolean
            Get
                Return _Banniere.Visible
            End Get
            Set(value As Boolean)
                _Banniere.Visible = value
            End Set
        End Property

        Public Property BanniereTitre As String
            Get
                Return _BanniereTitre.Text
            End Get
            Set(value As String)
                _BanniereTitre.Text = value
            End Set
        End Property

        Public Property BanniereTexte As String
            Get
                Return _BanniereTexte.Text
            End Get
            Set(value As String)
                _BanniereTexte.Text = value
            End Set
        End Property

        Public Property BanniereImage As Image
            Get
                Return _BanniereImage.Image
            End Get
            Set(value As Image)
                _BanniereImage.Image = value
            End Set
        End Property

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If _Loaded Then Exit Sub
            _Loaded = True
            RaiseEvent FormLoaded(Me, EventArgs.Empty)
        End Sub

        Public Overloads Function ShowDialog(position As InitialFormPosition, owner As IWin32Window) As DialogResult
            ' Centred on the owner or on its screen, and kept inside the screen's working area.
            Dim area = Screen.FromHandle(owner.Handle).WorkingArea
            Dim parent = Control.FromHandle(owner.Handle)
            Dim around = If(position = InitialFormPosition.CenterParent AndAlso parent IsNot Nothing, parent.Bounds, area)
            StartPosition = FormStartPosition.Manual
            Location = New Point(Math.Max(area.Left, around.Left + (around.Width - Width) \ 2), Math.Max(area.Top, around.Top + (around.Height - Height) \ 2))
            Return ShowDialog(owner)
        End Function

        Public Sub CompteElements()
            OnCompteElements(EventArgs.Empty)
        End Sub

        ''' <summary>Recomputes the button states and counts; the forms override it.</summary>
        Protected Overridable Sub OnCompteElements(e As EventArgs)
        End Sub

        Protected Overridable Sub BeginExecQueryAction(e As BeginExecQueryEventArgs)
            CursorSetHourglass()
        End Sub

        Protected Overridable Sub BeginLoadDataAction(e As BeginLoadDataEventArgs)
        End Sub

        Public Sub StatusSetInfo(icon As FormIcons, text As String, ParamArray args() As Object)
            _StatusInfo.Text = String.Format(text, args)
            _StatusInfo.ToolTipText = icon.ToString()
        End Sub

        Public Sub ResetAllStatusInfo()
            _StatusInfo.Text = String.Empty
            _StatusInfo.ToolTipText = String.Empty
        End Sub

        Public Sub CursorSetHourglass()
            Cursor = Cursors.WaitCursor
        End Sub

        Public Sub CursorSetDefaut()
            Cursor = Cursors.Default
        End Sub

        ''' <summary>Sends a data source's query and load events to this form's hooks.</summary>
        Public Sub ConnectBaseFormEvents(source As Object)
            Dim notifier = TryCast(source, IDataLoadNotifier)
            If notifier Is Nothing Then Exit Sub
            AddHandler notifier.BeginExecQuery, AddressOf OnBeginExecQuery
            AddHandler notifier.BeginLoadData, AddressOf OnBeginLoadData
        End Sub

        Public Sub DisconnectBaseFormEvents(source As Object)
            Dim notifier = TryCast(source, IDataLoadNotifier)
            If notifier Is Nothing Then Exit Sub
            RemoveHandler notifier.BeginExecQuery, AddressOf OnBeginExecQuery
            RemoveHandler notifier.BeginLoadData, AddressOf OnBeginLoadData
        End Sub

        Private Sub OnBeginExecQuery(sender As Object, e As BeginExecQueryEventArgs)
            BeginExecQueryAction(e)
        End Sub

        Private Sub OnBeginLoadData(sender As Object, e As BeginLoadDataEventArgs)
            BeginLoadDataAction(e)
        End Sub

    End Class

End Namespace

Namespace GallaTor.Winforms.KryptonToolkit.Controls

    ''' <summary>The framework's data grid.</summary>
    Partial Public Class DataGridView
        Inherits System.Windows.Forms.DataGridView

        Public Property DisableContextMenu As Boolean
        Public Property DisableTopLeftMenu As Boolean

    End Class

End Namespace
