' Edits which registered users are attached to one profile. The caller must call InitProfil before
' the form loads: it stores the profile, builds both grids' columns, binds the profile and
' suspends loading until FormLoaded. LoadElements then fills two binding lists, the available
' users and the current assignments. Adding or removing moves items between these lists in memory,
' and each move ends in CompteElements to refresh the status text and buttons. Enregistrer saves
' the profile and then the assignment list, raises ProfilUpdated and closes; Annuler discards
' pending profile edits and closes.
Imports System.ComponentModel
Imports GallaTor.Data
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports Lordaren.Progs.Objets.Security
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Security
''' <summary>
''' Maj des utilisteurs affectés à un profil donnés
''' </summary>
Public NotInheritable Class MajUsersProfil

    Inherits BaseForm

    ''' <summary>
    ''' Users not yet attached to the profile, shown in the available grid; items move back and
    ''' forth with _ElementsSelect.
    ''' </summary>
    Private _ElementsDispo As BindingList(Of RegisteredUser)
    ''' <summary>
    ''' Pending assignments for the profile; they reach storage only when Enregistrer passes this
    ''' list to AffectationUsers.Save.
    ''' </summary>
    Private _ElementsSelect As BindingList(Of AffectationUsers)

    ''' <summary>
    ''' Profil que l'on veux maj
    ''' </summary>
    Private _Profil As Profil

    ''' <summary>
    ''' True from InitProfil until FormLoaded, so LoadElements does nothing before the form has
    ''' loaded.
    ''' </summary>
    Private _BSuspendDataLoading As Boolean
    Private _BAllowClosing As Boolean

    ''' <summary>
    ''' Raised only on the save path, carrying the profile and an Update action, so the caller can
    ''' refresh its own view.
    ''' </summary>
    Public Event ProfilUpdated As EventHandler(Of ProfilUpdatedEventArgs)

    Private Sub OnProfilUpdated(e As ProfilUpdatedEventArgs)
        RaiseEvent ProfilUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Constructeur par défaut
    ''' </summary>
    Public Sub New(services As IServiceProvider)
        MyBase.New(services)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Initialise les caractéristique du Profil
    ''' </summary>
    ''' <param name="prof">Profil à modifier</param>
    Public Sub InitProfil(prof As Profil)

        If prof Is Nothing Then Throw New ArgumentNullException(NameOf(prof))

        _BSuspendDataLoading = True
        _BAllowClosing = False

        Me._Profil = prof

        ' Both grids get explicit columns; the assigned grid reads the user fields through the
        ' assignment's Utilisateur* properties.
        CreateColums(dGrid_ElementsDispo, GridEnum.Disponible)
        CreateColums(dGrid_ElementsRattachees, GridEnum.Selectionne)

        dBindProfil.DataSource = Me._Profil

    End Sub


    ''' <summary>
    ''' Loading is deferred to here rather than done in InitProfil; the flag must be cleared first
    ''' or LoadElements would exit at once.
    ''' </summary>
    Private Sub Me_FormLoaded(sender As Object, e As EventArgs) Handles MyBase.FormLoaded
        Me.CursorSetDefaut()
        _BSuspendDataLoading = False

        LoadElements()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub btnAjouterUser_Click(sender As Object, e As EventArgs) Handles btnAjouterUser.Click
        AjouterElement()
    End Sub

    Private Sub btnRetirerUser_Click(sender As Object, e As EventArgs) Handles btnRetirerUser.Click
        RetirerElement()
    End Sub

    Private Sub btnRetirerTout_Click(sender As Object, e As EventArgs) Handles btnRetirerTout.Click
        RetirerTout()
    End Sub

    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click
        ' CancelEdit only reverts pending edits on the profile; moves between the lists are
        ' dropped because nothing was saved.
        Me.dBindProfil.CancelEdit()
        Me.Close()

    End Sub

    Private Sub btnEnregistrer_Click(sender As Object, e As EventArgs) Handles btnEnregistrer.Click
        ' EndEdit pushes pending field edits into the profile before it is saved; the assignments
        ' are saved after the profile.
        Me.dBindProfil.EndEdit()
        Me._Profil.Save()
        AffectationUsers.Save(Me._Profil, Me._ElementsSelect)
        Me.OnProfilUpdated(New ProfilUpdatedEventArgs(Me._Profil, GallaTor.Objets.Core.ActionRealiseSurObjet.Update))
        Me.Close()

    End Sub


    Private Sub dGrid_ElementsDispo_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsDispo.DoubleClick
        AjouterElement()
    End Sub

    Private Sub dGrid_ElementsRattachees_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsRattachees.DoubleClick
        RetirerElement()
    End Sub

    Private Sub dGrid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dGrid_ElementsDispo.DataError,
    dGrid_ElementsRattachees.DataError
        ' Display-context errors are cancelled so a bad cell value does not raise the default
        ' error dialog; errors in other contexts are left as they are.
        If e.Context = DataGridViewDataErrorContexts.Display Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Button states derive from the binding sources. For example, with an empty assigned list both
    ''' remove buttons are disabled, and Annuler and Enregistrer stay disabled until LoadElements
    ''' has set _ElementsSelect.
    ''' </summary>
    Private Sub MajAffiche()
        Me.btnAjouterUser.Enabled = dBindElementsDispo.Current IsNot Nothing
        Me.btnRetirerUser.Enabled = dBindElementsRattaches.Current IsNot Nothing
        Me.btnRetirerTout.Enabled = dBindElementsRattaches.Count > 0

        Me.btnAnnuler.Enabled = Me._ElementsSelect IsNot Nothing
        Me.btnEnregistrer.Enabled = Me._ElementsSelect IsNot Nothing

    End Sub
    ''' <summary>
    ''' Reached through CompteElements after each load or move; e.g. 5 available and 2 attached
    ''' users give "… disponibles : 5 - … rattachés : 2", then the buttons are refreshed.
    ''' </summary>
    Protected Overrides Sub OnCompteElements(e As EventArgs)
        MyBase.OnCompteElements(e)
        Me.StatusSetInfo(FormIcons.Information, "Nb utilisateurs disponibles : {0} - Nb utilisateurs rattachés : {1}",
                         dBindElementsDispo.Count, dBindElementsRattaches.Count)
        MajAffiche()
        Me.CursorSetDefaut()
    End Sub


    Private Sub LoadElements()
        ' Exits before FormLoaded or when no profile was given.
        If _BSuspendDataLoading OrElse Me._Profil Is Nothing Then Exit Sub

        ' Les utilisateurs rattachables sont ceux qui n'ont pas encore ce profil.
        Dim users As New RegisteredUserCollection()
        ' The collection's events are connected only for the duration of this load; the status
        ' messages in BeginExecQueryAction and BeginLoadDataAction describe this query.
        Me.ConnectBaseFormEvents(users)
        users.LoadRattachables(Me._Profil)
        Me.DisconnectBaseFormEvents(users)

        Me._ElementsDispo = users
        ' Assignments already stored for the profile, bound to the assigned grid.
        Me._ElementsSelect = AffectationUsers.GetAffectations(Me._Profil)
        dBindElementsDispo.DataSource = Me._ElementsDispo
        dBindElementsRattaches.DataSource = Me._ElementsSelect

        Me.CompteElements()
    End Sub

    ''' <summary>
    ''' Permet d'affecter les élééments selectionné
    ''' </summary>
    Private Sub AjouterElement()

        ' Recup du profil à modifier
        If Me._Profil Is Nothing Then
            Exit Sub
        End If

        ' Recup de l'utilisateur sélectionné
        Dim utilisateur = CType(Me.dBindElementsDispo.Current, RegisteredUser)
        If utilisateur Is Nothing Then
            Exit Sub
        End If

        ' The new assignment exists only in memory until Enregistrer is clicked.
        Dim aff As New AffectationUsers(utilisateur, Me._Profil)

        Me._ElementsSelect.Add(aff)

        ' Matches by ObjectId rather than by reference and removes only the first match; e.g. if
        ' the user with ObjectId 7 sits at index 2, only index 2 is removed.
        For i As Integer = 0 To Me._ElementsDispo.Count - 1
            If Me._ElementsDispo(i).ObjectId = utilisateur.ObjectId Then
                Me._ElementsDispo.RemoveAt(i)
                Exit For
            End If
        Next

        Me.CompteElements()


    End Sub

    Private Sub RetirerElement()
        Dim aff = CType(Me.dBindElementsRattaches.Current, AffectationUsers)
        If aff Is Nothing Then
            Exit Sub
        End If

        ' L'utilisateur retiré redevient disponible
        Me._ElementsDispo.Add(aff.User)
        Me._ElementsSelect.Remove(aff)

        Me.CompteElements()
    End Sub

    Private Sub RetirerTout()
        ' Every user is returned to the available list before the clear; clearing first would lose
        ' them.
        For Each aff In Me._ElementsSelect
            Me._ElementsDispo.Add(aff.User)
        Next
        Me._ElementsSelect.Clear()

        Me.CompteElements()
    End Sub

    Private Enum GridEnum
        Disponible
        Selectionne
    End Enum

    Private Shared Sub CreateColums(dGrid As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView, gr As GridEnum)

        ' Previously generated columns are cleared before the new set is generated.
        dGrid.ClearGeneratedColumns(False)

        Dim oColumns As New DataFieldInfoCollection()

        Select Case gr
            Case GridEnum.Disponible
                ' Each entry gives the header, width and bound property name first, then flags,
                ' sort mode and cell type.
                oColumns.Add("Actif", 50, "Active", True, True, FieldSortMode.Automatic, FieldVisualType.CheckBox)
                oColumns.Add("Nom", 100, "Nom", True, True, FieldSortMode.Automatic, FieldVisualType.Text)
                oColumns.Add("Prénom", 100, "Prenom", True, True, FieldSortMode.Automatic, FieldVisualType.Text)
                oColumns.Add("Authentification Windows", 200, "WindowsIdentity", True, True, FieldSortMode.Automatic, FieldVisualType.Text)


            Case GridEnum.Selectionne
                oColumns.Add("Actif", 50, "UtilisateurActive", True, True, FieldSortMode.Automatic, FieldVisualType.CheckBox)
                oColumns.Add("Nom", 100, "UtilisateurNom", True, True, FieldSortMode.Automatic, FieldVisualType.Text)
                oColumns.Add("Prénom", 100, "UtilisateurPrenom", True, True, FieldSortMode.Automatic, FieldVisualType.Text)
                oColumns.Add("Authentification Windows", 200, "UtilisateurWindowsIdentity", True, True, FieldSortMode.Automatic, FieldVisualType.Text)


        End Select

        dGrid.GenerateColumns(oColumns)


    End Sub

    Protected Overrides Sub BeginExecQueryAction(e As BeginExecQueryEventArgs)
        MyBase.BeginExecQueryAction(e)
        Me.StatusSetInfo(FormIcons.Loupe, "Recherche des utilisateurs rattachables ...")
    End Sub

    Protected Overrides Sub BeginLoadDataAction(e As BeginLoadDataEventArgs)
        MyBase.BeginLoadDataAction(e)
        Me.StatusSetInfo(FormIcons.Import, "Chargement des utilisateurs rattachables ...")
    End Sub

    ''' <summary>
    ''' A change of current row in either grid re-evaluates which buttons apply.
    ''' </summary>
    Private Sub dBindElementsRattaches_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsRattaches.CurrentChanged
        MajAffiche()
    End Sub

    Private Sub dBindElementsDispo_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsDispo.CurrentChanged
        MajAffiche()
    End Sub

End Class

End Namespace
