' Lets a user's profile assignments be edited in two grids. One grid lists the application
' profiles that can still be attached, and the other lists the user's current assignments.
' InitUser must be called before the form loads: it binds the user and builds the grid columns
' while data loading stays suspended. FormLoaded then lifts the suspension and fills both lists.
' The add and remove actions move items between the two BindingLists and recount after each move.
' Save persists the attached list, raises UserUpdated and closes the form.
Imports System.ComponentModel
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Lordaren.Progs.Objets.Security

Namespace Forms.Security
Public NotInheritable Class MajProfilsUser : Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

#Region " PROPERTIES "

    ''' <summary>
    ''' Chooses which column layout CreateColums builds: the available Profil grid or the attached
    ''' AffectationUsers grid.
    ''' </summary>
    Private Enum GridEnum As Integer
        Disponible = 0
        Selectionne = 1
    End Enum

#End Region

#Region " EVENEMENTS "

    Public Event UserUpdated As EventHandler(Of RegisteredUserUpdatedEventArgs)

    Private Sub OnUserUpdated(e As RegisteredUserUpdatedEventArgs)
        RaiseEvent UserUpdated(Me, e)

    End Sub

#End Region

#Region " CONSTRUCTORS "

    Public Sub New(services As IServiceProvider)
        MyBase.New(services)

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Initialise l'écran de mise à jour des droits d'un utilisateur.
    ''' </summary>
    Public Sub InitUser(user As RegisteredUser)
        If user Is Nothing Then Throw New ArgumentNullException("user")

        ' While this flag is True, LoadElements does nothing, so no data is fetched before
        ' FormLoaded clears it.
        _BSuspendDataLoading = True
        _BAllowClosing = False

        _User = user
        ' Columns are built before any data source is bound to the grids.
        CreateColums(dGrid_ElementsDispo, GridEnum.Disponible)
        CreateColums(dGrid_ElementsRattachees, GridEnum.Selectionne)

        dBindUser.DataSource = _User

    End Sub

    Private Sub Me_FormLoaded(sender As Object, ByVal e As EventArgs) Handles MyBase.FormLoaded
        CursorSetDefaut()
        ' The flag must be cleared before LoadElements runs, otherwise LoadElements exits at once
        ' and both grids stay empty.
        _BSuspendDataLoading = False
        LoadElements()

    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub btnAjouterProfil_Click(sender As Object, e As EventArgs) Handles btnAjouterProfil.Click
        AjouterElement()

    End Sub

    Private Sub btnRetirerProfil_Click(sender As Object, e As EventArgs) Handles btnRetirerProfil.Click
        RetirerElement()

    End Sub

    Private Sub btnRetirerTout_Click(sender As Object, e As EventArgs) Handles btnRetirerTout.Click
        RetirerTout()

    End Sub

    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click
        Me.Close()

    End Sub

    Private Sub btnEnregistrer_Click(sender As Object, e As EventArgs) Handles btnEnregistrer.Click
        ' The steps run in order: save the attached list, notify subscribers with an Update
        ' action, then close.
        AffectationUsers.Save(_User, _ElementsSelect)
        OnUserUpdated(New RegisteredUserUpdatedEventArgs(_User, GallaTor.Objets.Core.ActionRealiseSurObjet.Update))
        Me.Close()

    End Sub

    Private Sub dGrid_ElementsDispo_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsDispo.DoubleClick
        AjouterElement()

    End Sub

    Private Sub dGrid_ElementsRattachees_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsRattachees.DoubleClick
        RetirerElement()

    End Sub

    Private Sub dGrid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dGrid_ElementsDispo.DataError, dGrid_ElementsRattachees.DataError
        ' Only errors raised while cells are drawn are cancelled; errors from any other context
        ' are left untouched.
        If (e.Context = DataGridViewDataErrorContexts.Display) Then
            e.Cancel = True
        End If

    End Sub

#End Region

#Region " METHODES "

    Private Sub MajAffiche()
        ' Add needs a current available row and Remove needs a current attached row. Remove All
        ' needs at least one attached row. Cancel and Save stay disabled while _ElementsSelect is
        ' Nothing, which is the case until LoadElements has run.
        btnAjouterProfil.Enabled = dBindElementsDispo.Current IsNot Nothing
        btnRetirerProfil.Enabled = dBindElementsRattaches.Current IsNot Nothing
        btnRetirerTout.Enabled = dBindElementsRattaches.Count > 0
        btnAnnuler.Enabled = _ElementsSelect IsNot Nothing
        btnEnregistrer.Enabled = _ElementsSelect IsNot Nothing

    End Sub

    Protected Overrides Sub OnCompteElements(ByVal e As System.EventArgs)
        MyBase.OnCompteElements(e)

        ' The status text shows both counts; with 5 profiles available and 2 attached, it reports
        ' 5 and 2.
        StatusSetInfo(GallaTor.UI.Core.FormIcons.Information, "Nb profils disponibles : {0} - Nb profils rattachés : {1}", dBindElementsDispo.Count, dBindElementsRattaches.Count)
        MajAffiche()
        CursorSetDefaut()

    End Sub

    Private Sub LoadElements()
        ' Exits until InitUser has set a user and FormLoaded has lifted the suspension.
        If _BSuspendDataLoading OrElse _User Is Nothing Then Exit Sub

        ' Les profils rattachables sont ceux de l'application qui ne sont pas encore affectés.
        Dim Config = Microsoft.Extensions.DependencyInjection.ServiceProviderServiceExtensions.GetRequiredService(Of GallaTor.Config.ApplicationRuntimeSettings)(Services)
        Dim profils As New ProfilCollection
        ' The profile collection's events are connected to the form only while LoadRattachables
        ' runs.
        ConnectBaseFormEvents(profils)
        profils.LoadRattachables(Config.GetApplicationModel, _User)
        DisconnectBaseFormEvents(profils)

        _ElementsDispo = profils
        ' Both lists are replaced entirely, so calling this again discards any moves that have not
        ' been saved.
        _ElementsSelect = AffectationUsers.GetAffectations(_User)
        dBindElementsDispo.DataSource = _ElementsDispo
        dBindElementsRattaches.DataSource = _ElementsSelect

        CompteElements()

    End Sub

    Private Sub AjouterElement()
        If _User Is Nothing Then Exit Sub
        ' The current available row becomes a new assignment for _User, and that profile is then
        ' taken out of the available list.
        Dim eltDispo As Profil = CType(dBindElementsDispo.Current, Profil)
        If eltDispo Is Nothing Then Exit Sub

        Dim eltSelect As New AffectationUsers(_User, eltDispo)
        _ElementsSelect.Add(eltSelect)
        ' A match is found by ObjectId rather than by reference. For example, if the current
        ' profile has ObjectId 7 and sits at index 3, index 3 is removed. The loop stops at the
        ' first match, so indexes never shift while it is still running.
        For i As Integer = 0 To _ElementsDispo.Count - 1
            If _ElementsDispo(i).ObjectId = eltDispo.ObjectId Then
                _ElementsDispo.RemoveAt(i)
                Exit For
            End If
        Next

        CompteElements()

    End Sub

    Private Sub RetirerElement()
        Dim eltSelect As AffectationUsers = CType(dBindElementsRattaches.Current, AffectationUsers)
        ' Current is Nothing when the attached list is empty, so the removal is silently skipped.
        If eltSelect Is Nothing Then Exit Sub

        ' Le profil retiré redevient disponible.
        _ElementsDispo.Add(eltSelect.Profil)
        ' The profile is added back to the available list before its assignment is removed.
        _ElementsSelect.Remove(eltSelect)

        CompteElements()

    End Sub

    Private Sub RetirerTout()
        ' Every assignment's profile is appended back to the available list.
        For Each eltSelect In _ElementsSelect
            _ElementsDispo.Add(eltSelect.Profil)
        Next
        ' Clear runs only after the loop, because changing a BindingList while a For Each walks it
        ' raises an exception.
        _ElementsSelect.Clear()

        CompteElements()

    End Sub

    ' Configuration des colonnes affichées dans les grids.
    Private Shared Sub CreateColums(ByVal dGrid As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView, ByVal gr As GridEnum)
        ' Both layouts use the same captions. The attached grid binds to the profile-related
        ' properties of AffectationUsers, such as NomApplicationProfil and DescriptionProfil.
        dGrid.ClearGeneratedColumns(False)
        Dim dCol As New GallaTor.UI.Core.DataFieldInfoCollection

        Select Case gr
            Case GridEnum.Disponible
                dCol.Add("Application", 150, "NomApplication", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)
                dCol.Add("Profil", 150, "NomProfil", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)
                dCol.Add("Description", 300, "Description", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)

            Case GridEnum.Selectionne
                dCol.Add("Application", 150, "NomApplicationProfil", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)
                dCol.Add("Profil", 150, "NomProfil", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)
                dCol.Add("Description", 300, "DescriptionProfil", True, True, GallaTor.UI.Core.FieldSortMode.Automatic, GallaTor.UI.Core.FieldVisualType.Text)

        End Select
        dGrid.GenerateColumns(dCol)

    End Sub

    Protected Overrides Sub BeginExecQueryAction(ByVal e As GallaTor.Data.BeginExecQueryEventArgs)
        MyBase.BeginExecQueryAction(e)

        ' Status message shown during the query phase of the profile load.
        StatusSetInfo(GallaTor.UI.Core.FormIcons.Loupe, "Recherche des profils rattachables ...")

    End Sub

    Protected Overrides Sub BeginLoadDataAction(ByVal e As GallaTor.Data.BeginLoadDataEventArgs)
        MyBase.BeginLoadDataAction(e)

        ' Status message shown during the data-loading phase that follows the query.
        StatusSetInfo(GallaTor.UI.Core.FormIcons.Import, "Chargement des profils rattachables ...")

    End Sub

    Private Sub dBindElementsRattaches_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsRattaches.CurrentChanged
        ' Moving the selection in either grid re-evaluates which buttons are enabled.
        MajAffiche()

    End Sub

    Private Sub dBindElementsDispo_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsDispo.CurrentChanged
        MajAffiche()

    End Sub

#End Region

#Region " VARIABLES "

    ''' <summary>
    ''' These lists are the data sources of the two binding sources, so adding or removing items
    ''' here updates the grids directly. Both stay Nothing until LoadElements runs.
    ''' </summary>
    Private _ElementsDispo As BindingList(Of Profil)
    Private _ElementsSelect As BindingList(Of AffectationUsers)
    Private _User As RegisteredUser
    Private _BSuspendDataLoading As Boolean
    Private _BAllowClosing As Boolean

#End Region

End Class
End Namespace
