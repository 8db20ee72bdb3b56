' A Windows form that lists the registered users of the current application and opens modal
' dialogs to create a user, edit one, or edit a user's profiles. On Load the grid is bound to the
' user type only, and on FormLoaded the users are fetched into a collection and bound. Each dialog
' raises UserUpdated, and MajUser_UserUpdated merges the returned user into that shared collection
' by ObjectId, then refreshes the row and counts. OnCompteElements shows the user count and
' enables the edit buttons only when a row is selected.
Imports Lordaren.Progs
Imports GallaTor.Winforms.Core
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Security
Public NotInheritable Class GestionUsers
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm
    ''' <summary>
    ''' Nothing until LoadUsers runs and again after ResetUsers; MajUser_UserUpdated ignores events
    ''' while it is Nothing.
    ''' </summary>
    Private _Users As Objets.Security.RegisteredUserCollection
    ''' <summary>
    ''' Can be Nothing, in which case the name box shows an error marker instead of a name.
    ''' </summary>
    Private ReadOnly _Appl As Authentication.Entities.Application

    Public Sub New(services As IServiceProvider)
        MyBase.New(services)
        InitializeComponent()

        ' GetRequiredService throws if the runtime settings are not registered in the container.
        Dim Config = MyBase.Services.GetRequiredService(Of GallaTor.Config.ApplicationRuntimeSettings)
        _Appl = Config.GetApplicationModel
        txtNomApplication.Text = If(_Appl Is Nothing, "## ERROR ##", _Appl.Nom)

    End Sub

    Private Sub For_FormLoaded(sender As Object, e As EventArgs) Handles Me.FormLoaded
        ' A faire dès que le formulaire est rendu actif
        LoadUsers()
    End Sub

    ''' <summary>
    ''' Per the handlers' comments, this runs before FormLoaded, so the grid starts with columns but
    ''' no rows until LoadUsers fills it.
    ''' </summary>
    Private Sub For_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A faire le plus tôt possible

        ResetUsers()

    End Sub

    Private Sub Btn_Fermer_Click(sender As Object, e As EventArgs) Handles Btn_Fermer.Click
        ' Drops the collection and empties the grid before closing.
        ResetUsers()
        Me.Close()
    End Sub

    Private Sub btnSuppr_Click(sender As Object, e As EventArgs) Handles btnSuppr.Click

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The Using block disposes the dialog once ShowDialog returns, and the handler is removed
        ' first so the disposed dialog keeps no link to this form.
        Using dlgUser As New MajUser(Services)
            AddHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
            dlgUser.InitNewUser()

            ' Modal; any save in the dialog comes back through MajUser_UserUpdated while it is
            ' open.
            dlgUser.ShowDialog(InitialFormPosition.CenterScreenOnScreen, Me)

            RemoveHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
        End Using

    End Sub


    Private Sub btnModifUser_Click(sender As Object, e As EventArgs) Handles btnModifUser.Click
        ModifierUtilisateur()
    End Sub

    Private Sub btnModifProfils_Click(sender As Object, e As EventArgs) Handles btnModifProfils.Click
        ModifierProfils()
    End Sub

    Private Sub dGrid_Utilisateurs_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dGrid_Utilisateurs.CellDoubleClick
        ' The profile count column opens the profiles dialog. Every other column, and the row
        ' header (-1), opens the user dialog.
        If e.ColumnIndex = col_NombreProfils.Index Then
            ' Modifier le profil de l'utilisateur
            ModifierProfils()
        Else
            ModifierUtilisateur()
        End If
    End Sub

    ''' <summary>
    ''' IndexUpdUser is -1 when no user with that ObjectId is in the list. Add is skipped if the
    ''' user is already present, so a repeated event adds no duplicate, and Update is skipped if
    ''' absent. Example: an Update for the user at index 3 replaces _Users(3).
    ''' </summary>
    Private Sub MajUser_UserUpdated(sender As Object, e As Objets.Security.RegisteredUserUpdatedEventArgs)
        If _Users Is Nothing OrElse e.CurrentUser Is Nothing Then Exit Sub

        Dim IndexUpdUser As Integer = _Users.FindObjectIndexByGuid(e.CurrentUser.ObjectId)

        Select Case e.Action
            Case GallaTor.Objets.Core.ActionRealiseSurObjet.Add
                ' On ajoute l'utilisateur
                If IndexUpdUser <> -1 Then Exit Sub
                _Users.Add(e.CurrentUser)
            Case GallaTor.Objets.Core.ActionRealiseSurObjet.Update
                ' On met à jour l'utilisateur
                If IndexUpdUser = -1 Then Exit Sub
                _Users(IndexUpdUser) = e.CurrentUser
            Case GallaTor.Objets.Core.ActionRealiseSurObjet.Delete
                ' Ce cas de figure n'existe pas car no delete.
            Case GallaTor.Objets.Core.ActionRealiseSurObjet.Archive
            Case GallaTor.Objets.Core.ActionRealiseSurObjet.Unarchive
        End Select

        ' Redraws the current grid row so edited values appear without rebinding the whole list.
        dBindUtilisateurs.ResetCurrentItem()
        CompteElements()
    End Sub

    Private Sub ModifierProfils()
        ' Current is Nothing when the grid has no rows, which makes this a no-op.
        Dim UserLine As Objets.Security.RegisteredUser = CType(dBindUtilisateurs.Current, Objets.Security.RegisteredUser)
        If UserLine Is Nothing Then Exit Sub

        ' Profile changes come back through the same handler, so the grid row is replaced like a
        ' user edit.
        Using dlgUser As New MajProfilsUser(Services)
            AddHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
            dlgUser.InitUser(UserLine)

            dlgUser.ShowDialog(InitialFormPosition.CenterScreenOnScreen, Me)

            RemoveHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
        End Using
    End Sub

    Private Sub ModifierUtilisateur()
        Dim UserLine As Objets.Security.RegisteredUser = CType(dBindUtilisateurs.Current, Objets.Security.RegisteredUser)
        If UserLine Is Nothing Then Exit Sub

        Using dlgUser As New MajUser(Services)
            AddHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
            dlgUser.InitUser(UserLine)

            dlgUser.ShowDialog(InitialFormPosition.CenterScreenOnScreen, Me)

            RemoveHandler dlgUser.UserUpdated, AddressOf MajUser_UserUpdated
        End Using

    End Sub

    Private Sub LoadUsers()
        ' A new collection on each load, so any in-memory changes from earlier dialogs are
        ' replaced by the fetched data.
        _Users = New Objets.Security.RegisteredUserCollection
        ' Base form events are connected only while the users load, so the query and load status
        ' messages below can appear during loading.
        ConnectBaseFormEvents(_Users)
        _Users.LoadUsers()
        DisconnectBaseFormEvents(_Users)
        dBindUtilisateurs.DataSource = _Users
        CompteElements()
    End Sub

    Private Sub ResetUsers()
        ' Binding to the type keeps the grid's column schema while showing no rows;
        ' ResetBindings(False) signals a list change with an unchanged schema.
        dBindUtilisateurs.DataSource = GetType(Objets.Security.RegisteredUser)
        _Users = Nothing
        dBindUtilisateurs.ResetBindings(False)
        CompteElements()
    End Sub

    Protected Overrides Sub OnCompteElements(e As EventArgs)
        MyBase.OnCompteElements(e)

        If dBindUtilisateurs.Count = 0 Then
            StatusSetInfo(GallaTor.UI.Core.FormIcons.Information, "Nb d'utilisateurs : {0}", 0)
        Else
            StatusSetInfo(GallaTor.UI.Core.FormIcons.Information, "Nb d'utilisateurs : {0}", dBindUtilisateurs.Count)
        End If

        ' Matches the Nothing checks in ModifierUtilisateur and ModifierProfils.
        btnModifUser.Enabled = dBindUtilisateurs.Current IsNot Nothing
        btnModifProfils.Enabled = dBindUtilisateurs.Current IsNot Nothing
        btnSuppr.Enabled = False

    End Sub

    Protected Overrides Sub BeginExecQueryAction(e As GallaTor.Data.BeginExecQueryEventArgs)
        MyBase.BeginExecQueryAction(e)
        StatusSetInfo(GallaTor.UI.Core.FormIcons.Loupe, "Recherche des utilisateurs ...")
    End Sub

    Protected Overrides Sub BeginLoadDataAction(e As GallaTor.Data.BeginLoadDataEventArgs)
        MyBase.BeginLoadDataAction(e)
        StatusSetInfo(GallaTor.UI.Core.FormIcons.Import, "Chargement des utilisateurs ...")
    End Sub

End Class
End Namespace
