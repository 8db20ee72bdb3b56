' Edits one registered user, new or existing, and the organisations that user may access.
' InitNewUser or InitUser must run before the form loads: InitForm binds _User to dBindUser, then
' LoadOrganismes fetches the organisations, pre-selects those already allowed and subscribes to
' their list changes. Each change to that list rebuilds _User.AllowedOrganismes from the selected
' items. Saving commits the binding, saves the user, raises UserUpdated and closes; cancelling
' reverts the pending edit and closes.
Imports System.ComponentModel
Imports GallaTor.Data
Imports GallaTor.Extensions
Imports Lordaren.Progs.Objets.Security
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.KryptonToolkit.Forms

Namespace Forms.Security
Partial Public NotInheritable Class MajUser
    Inherits BaseForm

#Region "Events"
    ''' <summary>
    ''' Raised after _User.Save returns, carrying the user and whether it was an Add or an Update.
    ''' </summary>
    Public Event UserUpdated As EventHandler(Of RegisteredUserUpdatedEventArgs)

    Private Sub OnUserUpdated(e As RegisteredUserUpdatedEventArgs)
        RaiseEvent UserUpdated(Me, e)
    End Sub
#End Region

#Region "Constructors"
    Public Sub New(services As IServiceProvider)
        MyBase.New(services)
        'Cet appel est requis par le concepteur.
        InitializeComponent()
        'Insérez un code d'initialisation supplémentaire après l'appel à InitializeComponent().
    End Sub
#End Region

#Region "Variables privées"
    ''' <summary>
    ''' Bound user being edited; stays Nothing until InitNewUser or InitUser runs.
    ''' </summary>
    Private _User As RegisteredUser
    Private _Organismes As InterServices.Objets.OrganismeCollection

    Private _BAllowClosing As Boolean
#End Region

#Region "Méthodes Publiques"
    ''' <summary>
    ''' Initialise le form pour l'ajout d'un nouvel utilisateur.
    ''' </summary>
    Public Sub InitNewUser()
        InitForm(Nothing)
    End Sub

    Public Sub InitUser(user As RegisteredUser)
        InitForm(user)
    End Sub
#End Region

#Region "Méthodes Privées"
    Private Sub InitForm(user As RegisteredUser)
        _BAllowClosing = False

        ' Nothing means a new user, so the label shows a placeholder instead of an id.
        If user Is Nothing Then
            _User = New RegisteredUser
            lblIdUser.Text = "ID : #ERR#"
        Else
            _User = user
            lblIdUser.Text = "ID : {0}".ToFormatInvariant(_User.IdUser)
        End If
        dBindUser.DataSource = _User
        ' Runs after _User is set so the selection flags can be read from that user's allowed
        ' list.
        LoadOrganismes()
    End Sub

    Private Sub Me_FormLoaded(sender As Object, e As EventArgs) Handles Me.FormLoaded
        CursorSetDefaut()
        ' Refreshes the bound controls so the values set in InitForm appear once the form is
        ' shown.
        dBindUser.ResetCurrentItem()

        'L'organisme par défaut est basé sur l'organisme principal pour éviter que celui-ci soit
        'vide par défaut et que la liste des organismes rattachables ne soit pas alimentée.
        If _User IsNot Nothing Then
            ' Overwrites Organisme on every load, for existing users as well as new ones.
            _User.Organisme = ctlOrganismePrinc.Organisme
        End If
    End Sub


    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
#End Region

#Region "Events UI"

    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click
        ' Reverts the pending edit; nothing is saved and UserUpdated is not raised.
        dBindUser.CancelEdit()
        Me.Close()
    End Sub

    Private Sub btnEnregistrer_Click(sender As Object, e As EventArgs) Handles btnEnregistrer.Click
        ' Un nouvel utilisateur n'a pas encore d'IdUser : il est ajouté à la liste, sinon mis à jour.
        Dim action = If(_User.IdUser = 0, GallaTor.Objets.Core.ActionRealiseSurObjet.Add, GallaTor.Objets.Core.ActionRealiseSurObjet.Update)
        ' Pushes pending control values into _User so that Save persists them.
        dBindUser.EndEdit()
        _User.Save()
        OnUserUpdated(New RegisteredUserUpdatedEventArgs(_User, action))
        Me.Close()
    End Sub

    Private Sub dGrid_Organismes_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_Organismes.DoubleClick
        ' Current is Nothing when the grid is empty, hence the check below.
        Dim org As InterServices.Objets.Organisme = CType(dBindOrganismes.Current, InterServices.Objets.Organisme)
        If org IsNot Nothing Then
            org.Selected = Not org.Selected
        End If
    End Sub

#End Region

#Region "Gestion de la collection des organismes"
    Private Sub OrganismeListChanged(sender As Object, e As ListChangedEventArgs)
        If _User IsNot Nothing Then
            CursorSetHourglass()

            ' Full rebuild: the allowed list always mirrors the current selection. For example,
            ' three selected organisations give exactly three entries.
            _User.AllowedOrganismes.Clear()
            For Each org In _Organismes.SelectedItems
                ' Adds org.Copy rather than the grid's own item.
                _User.AllowedOrganismes.Add(org.Copy)
            Next
            CursorSetDefaut()
        End If
    End Sub

    Private Sub LoadOrganismes()
        _Organismes = InterServices.Objets.OrganismeCollection.GetOrganismeCollection(False)
        If _User IsNot Nothing Then
            For Each org In _Organismes
                ' Membership is tested by IdOrganisme; organisations not listed start unselected.
                org.Selected = _User.AllowedOrganismesText.Contains(org.IdOrganisme)
            Next
        End If
        dBindOrganismes.DataSource = _Organismes

        'La collection est créée au moment de chargement de l'utilisateur. Lui attacher l'évènement
        'de changement.
        AddHandler _Organismes.ListChanged, AddressOf OrganismeListChanged
    End Sub
#End Region

#Region "Méthodes privées"
    Protected Overrides Sub BeginExecQueryAction(e As BeginExecQueryEventArgs)
        MyBase.BeginExecQueryAction(e)
        ' Status message shown while the attachable profiles are being searched.
        StatusSetInfo(FormIcons.Loupe, "Recherche des profils rattachables ...")
    End Sub
    Protected Overrides Sub BeginLoadDataAction(ByVal e As GallaTor.Data.BeginLoadDataEventArgs)
        MyBase.BeginLoadDataAction(e)
        Me.StatusSetInfo(FormIcons.Import, "Chargement des profils rattachables ...")
    End Sub
#End Region

End Class
End Namespace
