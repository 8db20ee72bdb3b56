' Edits a security profile and the rights attached to it, using two grids: rights that can still
' be attached and rights already assigned with their access flags. InitNewProfil or InitProfil
' must run before the form loads; it stores the profile, builds the grid columns and binds the
' profile while data loading is suspended, and the FormLoaded handler lifts the suspension and
' loads both lists. Buttons and double-clicks move items between the two in-memory lists, and each
' move recounts so the status bar and button states stay current. Saving commits the profile edit,
' saves the profile and then its assignments, and raises ProfilUpdated with Ajout or Update.
Option Strict On
Option Explicit On

Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports GallaTor.UI.Core
Imports GallaTor.Data
Imports GallaTor.Config
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Krypton.Toolkit
Imports System.ComponentModel
Imports GallaTor.Winforms.KryptonToolkit
Imports GallaTor.Objets.Core
Imports Lordaren.Progs.Objets.Security
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Security
Public NotInheritable Class MajDroitsProfil

    'Attributs
    Private _ElementsDispo As BindingList(Of TypeDroit)
    ''' <summary>
    ''' Stays Nothing until LoadElements runs; MajAffiche relies on this to keep Annuler and
    ''' Enregistrer disabled until the lists exist.
    ''' </summary>
    Private _ElementsSelect As BindingList(Of AffectationDroit)
    Private _Profil As Profil
    ''' <summary>
    ''' Set by InitForm and cleared in the FormLoaded handler, so LoadElements does nothing before
    ''' the form has loaded.
    ''' </summary>
    Private _BSuspendDataLoading As Boolean
    Private _BAllowClosing As Boolean

    'Evènements
    Public Event ProfilUpdated As EventHandler(Of ProfilUpdatedEventArgs)

#Region "Constructeurs"

    Public Sub New(services As IServiceProvider)

        MyBase.New(services)
        Me.InitializeComponent()

    End Sub

#End Region

#Region "Methodes publiques"

    Public Sub InitNewProfil()

        ' GetRequiredService throws if ApplicationRuntimeSettings is not registered with the
        ' provider.
        Dim app As Lordaren.Authentication.Entities.Application = Me.Services.GetRequiredService(Of ApplicationRuntimeSettings).GetApplicationModel()

        Me.InitForm(New Profil(app))

    End Sub

    Public Sub InitProfil(prof As Profil)
        Me.InitForm(prof)
    End Sub
#End Region

#Region "Methodes privées"

    Private Sub OnProfilUpdated(e As ProfilUpdatedEventArgs)
        RaiseEvent ProfilUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Only prepares the form and binds the profile; the rights lists are loaded later by the
    ''' FormLoaded handler through LoadElements.
    ''' </summary>
    Private Sub InitForm(prof As Profil)

        Me._BSuspendDataLoading = True
        Me._BAllowClosing = False
        Me._Profil = prof

        CreateColums(Me.dGrid_ElementsDispo, GridEnum.Disponible)
        CreateColums(Me.dGrid_ElementsRattachees, GridEnum.Selectionne)
        Me.dBindProfil.DataSource = Me._Profil

    End Sub

    Private Sub Me_FormLoaded(sender As Object, e As EventArgs) Handles Me.FormLoaded

        Me.CursorSetDefaut()

        Me._BSuspendDataLoading = False

        Me.LoadElements()

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub btnAjouterDroit_Click(sender As Object, e As EventArgs) Handles btnAjouterDroit.Click

        Me.AjouterElement()

    End Sub

    Private Sub btnRetirerDroit_Click(sender As Object, e As EventArgs) Handles btnRetirerDroit.Click

        Me.RetirerElement()

    End Sub

    Private Sub btnRetirerTout_Click(sender As Object, e As EventArgs) Handles btnRetirerTout.Click

        Me.RetirerTout()

    End Sub

    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click

        ' CancelEdit reverts pending edits to the bound profile fields; moves between the rights
        ' lists are dropped because nothing has been saved yet.
        Me.dBindProfil.CancelEdit()
        Me.Close()

    End Sub

    Private Sub btnEnregistrer_Click(sender As Object, e As EventArgs) Handles btnEnregistrer.Click

        ' Un nouveau profil n'a pas encore d'IdProfil : il est ajouté à la liste, sinon mis à jour.
        Dim action As ActionRealiseSurObjet = If(Me._Profil.IdProfil = 0, ActionRealiseSurObjet.Ajout, ActionRealiseSurObjet.Update)
        ' EndEdit pushes pending values from the bound controls into _Profil before it is saved;
        ' the action was chosen beforehand, from the IdProfil the profile had before this save.
        Me.dBindProfil.EndEdit()
        Me._Profil.Save()
        ' Saved after the profile, with the whole current assignment list, so removals and
        ' additions made in the form are both passed in one call.
        AffectationDroit.Save(Me._Profil, Me._ElementsSelect)
        Me.OnProfilUpdated(New ProfilUpdatedEventArgs(Me._Profil, action))
        Me.Close()

    End Sub

    Private Sub dGrid_ElementsDispo_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsDispo.DoubleClick

        Me.AjouterElement()

    End Sub

    Private Sub dGrid_ElementsRattachees_DoubleClick(sender As Object, e As EventArgs) Handles dGrid_ElementsRattachees.DoubleClick

        Me.RetirerElement()

    End Sub

    Private Sub dGrid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dGrid_ElementsDispo.DataError, dGrid_ElementsRattachees.DataError

        ' Only formatting errors raised while painting cells are swallowed; errors in other
        ' contexts keep the grid's default handling.
        If e.Context = DataGridViewDataErrorContexts.Display Then
            e.Cancel = True
        End If

    End Sub

    Private Sub MajAffiche()

        Me.btnAjouterDroit.Enabled = Me.dBindElementsDispo.Current IsNot Nothing
        Me.btnRetirerDroit.Enabled = Me.dBindElementsRattaches.Current IsNot Nothing
        ' Retirer tout needs at least one attached right, while the single add and remove buttons
        ' need a current row in their grid.
        Me.btnRetirerTout.Enabled = Me.dBindElementsRattaches.Count > 0

        Me.btnAnnuler.Enabled = Me._ElementsSelect IsNot Nothing
        Me.btnEnregistrer.Enabled = Me._ElementsSelect IsNot Nothing


    End Sub

    ''' <summary>
    ''' Reached through CompteElements after each load and each move, so counts, button states and
    ''' cursor are refreshed together.
    ''' </summary>
    Protected Overrides Sub OnCompteElements(e As System.EventArgs)
        MyBase.OnCompteElements(e)

        Me.StatusSetInfo(FormIcons.Information, "Nb droits disponibles : {0} - Nb droits rattachés : {1}", Me.dBindElementsDispo.Count, Me.dBindElementsRattaches.Count)
        Me.MajAffiche()
        Me.CursorSetDefaut()

    End Sub

    Private Sub LoadElements()

        ' Guards against calls before FormLoaded or before a profile has been given by
        ' InitNewProfil or InitProfil.
        If Me._BSuspendDataLoading OrElse Me._Profil Is Nothing Then Exit Sub

        ' Les droits rattachables sont ceux que le profil n'a pas encore.
        Dim droits As New TypeDroitCollection()
        ' The collection is hooked to the base form's events only for the duration of the load,
        ' then unhooked.
        Me.ConnectBaseFormEvents(droits)
        droits.LoadRattachables(Me._Profil)
        Me.DisconnectBaseFormEvents(droits)

        Me._ElementsDispo = droits
        Me._ElementsSelect = AffectationDroit.GetAffectations(Me._Profil)
        Me.dBindElementsDispo.DataSource = Me._ElementsDispo
        Me.dBindElementsRattaches.DataSource = Me._ElementsSelect

        MyBase.CompteElements()

    End Sub

    Private Sub AjouterElement()

        If Me._Profil Is Nothing Then Exit Sub
        ' With no current row DirectCast yields Nothing, which the next line catches.
        Dim element As TypeDroit = DirectCast(Me.dBindElementsDispo.Current, TypeDroit)
        If element Is Nothing Then Exit Sub
        Dim aff As New AffectationDroit(_Profil, element)
        Me._ElementsSelect.Add(aff)
        ' Matches by ObjectId rather than by reference and removes only the first match; with
        ' rights of ObjectId 5 and 7 listed and 7 current, index 1 is removed.
        For i As Integer = 0 To Me._ElementsDispo.Count - 1
            If Me._ElementsDispo(i).ObjectId = element.ObjectId Then
                Me._ElementsDispo.RemoveAt(i)
                Exit For
            End If
        Next


        MyBase.CompteElements()

    End Sub

    Private Sub RetirerElement()

        ' Nothing when the attached grid has no current row, in which case nothing moves.
        Dim aff As AffectationDroit = DirectCast(Me.dBindElementsRattaches.Current, AffectationDroit)
        If aff Is Nothing Then Exit Sub
        ' Le droit retiré redevient disponible.
        Me._ElementsDispo.Add(aff.TypeDroit)
        ' The TypeDroit is added back before the assignment is removed, so the right stays
        ' reachable from the item being dropped.
        Me._ElementsSelect.Remove(aff)

        MyBase.CompteElements()

    End Sub

    Private Sub RetirerTout()

        ' Enumerating _ElementsSelect while adding only to _ElementsDispo keeps the loop valid;
        ' the attached list is cleared only after every right has moved back.
        For Each aff As AffectationDroit In Me._ElementsSelect
            Me._ElementsDispo.Add(aff.TypeDroit)
        Next
        Me._ElementsSelect.Clear()

        MyBase.CompteElements()

    End Sub

    Private Enum GridEnum
        Disponible = 0
        Selectionne = 1
    End Enum


    ''' <summary>
    ''' The available grid binds TypeDroit properties (IdTypeDroit, Libelle), while the attached
    ''' grid binds AffectationDroit properties plus six check box columns for the access flags.
    ''' </summary>
    Private Shared Sub CreateColums(dGrid As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView, gr As GridEnum)

        dGrid.ClearGeneratedColumns(False)

        Dim columns As DataFieldInfoCollection = New DataFieldInfoCollection()

        Select Case gr

            Case GridEnum.Disponible

                columns.Add("Droit", 100, "IdTypeDroit", True, True, FieldSortMode.Natural, FieldVisualType.TextBoxField)
                columns.Add("Libellé", 300, "Libelle", True, True, FieldSortMode.Natural, FieldVisualType.TextBoxField)

            Case GridEnum.Selectionne

                columns.Add("Droit", 100, "CodeTypeDroit", True, True, FieldSortMode.Natural, FieldVisualType.TextBoxField)
                columns.Add("Libellé", 300, "LibelleTypeDroit", True, True, FieldSortMode.Natural, FieldVisualType.TextBoxField)
                columns.Add("Accès", 50, "Acces", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)
                columns.Add("Visu.", 50, "Visualisation", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)
                columns.Add("Exec.", 50, "Execution", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)
                columns.Add("Ajout", 50, "Ajout", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)
                columns.Add("Modif.", 50, "Modification", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)
                columns.Add("Suppr.", 50, "Suppression", False, False, FieldSortMode.Natural, FieldVisualType.CheckBoxField)

        End Select

        ' Columns are regenerated on each InitForm call after the earlier generated ones are
        ' cleared, so calling an Init method again does not add duplicate columns.
        dGrid.GenerateColumns(columns)

    End Sub

    ''' <summary>
    ''' Shows a search message in the status bar when the base form reports the start of a query,
    ''' such as during LoadRattachables.
    ''' </summary>
    Protected Overrides Sub BeginExecQueryAction(e As BeginExecQueryEventArgs)
        MyBase.BeginExecQueryAction(e)
        Me.StatusSetInfo(FormIcons.Loupe, "Recherche des droits rattachables ...")
    End Sub

    ''' <summary>
    ''' Shows a loading message while the rattachable rights are read into the collection.
    ''' </summary>
    Protected Overrides Sub BeginLoadDataAction(e As BeginLoadDataEventArgs)
        MyBase.BeginLoadDataAction(e)
        Me.StatusSetInfo(FormIcons.Import, "Chargement des droits rattachables ...")
    End Sub
    ''' <summary>
    ''' Moving the current row in either grid re-evaluates which buttons are enabled.
    ''' </summary>
    Private Sub dBindElementsRattaches_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsRattaches.CurrentChanged

        Me.MajAffiche()

    End Sub

    Private Sub dBindElementsDispo_CurrentChanged(sender As Object, e As EventArgs) Handles dBindElementsDispo.CurrentChanged

        Me.MajAffiche()

    End Sub


#End Region

End Class
End Namespace
