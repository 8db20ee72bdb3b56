Imports System.Reflection
Imports GallaTor.Objets.Core
Imports InMemoryDatabase
Imports Krypton.Toolkit
Imports Lordaren.Progs.Objets.Security
Imports Lordaren.Winforms.KryptonToolkit.Forms.Security
Imports Xunit
Imports Grid = GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
Imports TextBox = GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox

''' <summary>The security screens on a small store: two users, the application's two profiles and three rights.</summary>
Public Class SecurityTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these users, profiles and rights are rebuilt
    ''' on a freshly cleared store every time.
    ''' </summary>
    Private Martin, Meyer As RegisteredUser
    Private Admin, Saisie As Profil
    Private Secu, Tiers, Edit As TypeDroit
    Private ReadOnly Services As IServiceProvider

    Public Sub New()
        Services = SignIn()
        ' The screens are expected to show application 1's name and only its profiles (ADMIN,
        ' SAISIE). Profile AUTRE belongs to application 2 and must not appear.
        Dim appl As New Lordaren.Authentication.Entities.Application(1, "Gestion sanitaire")
        Dim other As New Lordaren.Authentication.Entities.Application(2, "Autre")
        Store.Applications.AddRange({appl, other})
        ' Martin is active, has one allowed organisation and, below, the ADMIN profile. Meyer has
        ' neither, which gives the profile counts 1 and 0 and his empty organisation text.
        Martin = New RegisteredUser(1) With {.Nom = "MARTIN", .Prenom = "Jean", .Active = True, .Organisme = Gds67}
        Martin.AllowedOrganismes.Add(Gds67.Copy())
        Meyer = New RegisteredUser(2) With {.Nom = "MEYER", .Prenom = "Paul", .Organisme = GdsAl}
        Store.RegisteredUsers.AddRange({Martin, Meyer})
        Admin = New Profil(appl, 1) With {.NomProfil = "ADMIN"}
        Saisie = New Profil(appl, 2) With {.NomProfil = "SAISIE"}
        Store.Profils.AddRange({Admin, Saisie, New Profil(other, 3) With {.NomProfil = "AUTRE"}})
        Secu = New TypeDroit("SECU", "Sécurité")
        Tiers = New TypeDroit("TIERS", "Tiers")
        Edit = New TypeDroit("EDIT", "Editions")
        Store.TypesDroit.AddRange({Secu, Tiers, Edit})
        ' Only ADMIN holds a right (SECU, with access), and only Martin holds a profile. This
        ' gives the "1, 0" counts in both profile-list columns.
        Store.AffectationsDroit.Add(New AffectationDroit(Admin, Secu) With {.Acces = True})
        Store.AffectationsUsers.Add(New AffectationUsers(Martin, Admin))
    End Sub

    ''' <summary>
    ''' The form is shown modeless so the test keeps running. DoEvents lets its Load work finish
    ''' before the test inspects it.
    ''' </summary>
    Private Shared Function Shown(Of T As Form)(frm As T) As T
        frm.ShowInTaskbar = False
        frm.Show()
        System.Windows.Forms.Application.DoEvents()
        Return frm
    End Function

    ''' <summary>When the next dialog of type T is shown, runs the action on it, then closes it if still open.</summary>
    Private Shared Sub OnNextDialog(Of T As Form)(action As Action(Of T))
        ' The timer ticks while the dialog's modal loop is running, so the action runs inside that
        ' loop. The test's Click that opened the dialog returns only after the dialog closes, so
        ' the lines after that Click see whatever the action recorded.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Requiring Visible as well as Modal skips a dialog that is still being set up or
                ' is already hidden.
                Dim dlg = System.Windows.Forms.Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dlg Is Nothing Then Exit Sub
                ' The timer stops before acting, so each call handles exactly one dialog. A later
                ' dialog needs another call made before the click that opens it.
                timer.Stop()
                System.Windows.Forms.Application.DoEvents()
                Try
                    action(dlg)
                Finally
                    ' The Finally block closes the dialog even if the action throws or leaves it
                    ' open, so the opening click can return. The close is skipped when Save or
                    ' Cancel has already disposed or hidden the dialog.
                    If Not dlg.IsDisposed AndAlso dlg.Visible Then dlg.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    Private Shared Sub Click(frm As Form, name As String)
        Find(Of KryptonButton)(frm, name).PerformClick()
    End Sub

    Private Shared Sub Type(frm As Form, name As String, text As String)
        Find(Of TextBox)(frm, name).Text = text
        ' ValidateChildren runs the validation events, so the typed text is taken up as if the
        ' user had left the box.
        frm.ValidateChildren()
    End Sub

    ''' <summary>Makes the row current, as a click on it does, and double-clicks it when asked.</summary>
    Private Shared Function Row(frm As Form, grid As String, index As Integer, Optional doubleClick As Boolean = False) As Grid
        Dim g = Find(Of Grid)(frm, grid)
        ' The first visible cell is used because a DataGridView refuses to make a hidden cell
        ' current.
        g.CurrentCell = g.Rows(index).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        ' OnDoubleClick is protected, so it is called through reflection. This raises the grid's
        ' DoubleClick event after the row has been made current.
        If doubleClick Then GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
        Return g
    End Function

    ''' <summary>
    ''' The column is found by its bound property, not its header. Values come back as displayed
    ''' text, in row order, so counts read as "1" and "0".
    ''' </summary>
    Private Shared Function Column(frm As Form, grid As String, prop As String) As String()
        Dim g = Find(Of Grid)(frm, grid)
        Dim col = g.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = prop)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(col.Index).FormattedValue)).ToArray()
    End Function

    Private Shared Function Cell(frm As Form, grid As String, index As Integer, prop As String) As DataGridViewCell
        Dim g = Find(Of Grid)(frm, grid)
        ' This uses the same bound-property lookup and returns the cell itself, so a test can set
        ' its Value as a user edit would.
        Return g.Rows(index).Cells(g.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = prop).Index)
    End Function

    Private Shared Function Enabled(frm As Form, ParamArray names() As String) As Boolean()
        ' The flags come back in the same order as the names passed in.
        Return names.Select(Function(n) Find(Of KryptonButton)(frm, n).Enabled).ToArray()
    End Function

    Private Shared Function StoredProfiles(user As RegisteredUser) As String()
        ' This reads the store, not the screen, matching users by ObjectId and sorting profile
        ' names. Tests use it to tell saved state apart from state still held in a dialog.
        Return Store.AffectationsUsers.Where(Function(a) a.User.ObjectId = user.ObjectId).Select(Function(a) a.Profil.NomProfil).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub GestionUsersListsTheUsersWithTheirProfileCountsAndEditsTheCurrentRow()
        ' The list shows Martin with 1 profile and Meyer with 0. Row 1 is made current before the
        ' edit, so the dialog showing MEYER proves that the button edits the current row, not the
        ' first.
        Using frm = Shown(New GestionUsers(Services))
            Assert.Equal({"MARTIN", "MEYER"}, Column(frm, "dGrid_Utilisateurs", "Nom"))
            Assert.Equal({"1", "0"}, Column(frm, "dGrid_Utilisateurs", "NombreProfils"))
            Assert.Equal("Gestion sanitaire", Find(Of TextBox)(frm, "txtNomApplication").Text)
            Row(frm, "dGrid_Utilisateurs", 1)
            Dim edited As String = Nothing
            OnNextDialog(Of MajUser)(Sub(d) edited = Find(Of TextBox)(d, "txtNom").Text)
            Click(frm, "btnModifUser")
            Assert.Equal("MEYER", edited)
        End Using
    End Sub

    <Fact>
    Public Sub GestionUsersOpensTheProfilesDialogFromTheProfileCountColumnOnly()
        Using frm = Shown(New GestionUsers(Services))
            Dim opened As New List(Of String)
            Dim grid = Find(Of Grid)(frm, "dGrid_Utilisateurs")
            ' Each call arms a new dialog catcher, then calls the protected cell double-click on
            ' row 0 at the given column. Column 5 is expected to open the profiles dialog and
            ' column 1 the user dialog, in that order.
            Dim raise = Sub(col As Integer)
                            OnNextDialog(Of Form)(Sub(d) opened.Add(d.GetType().Name))
                            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, 0)})
                        End Sub
            raise(5)
            raise(1)
            Assert.Equal({"MajProfilsUser", "MajUser"}, opened)
        End Using
    End Sub

    <Fact>
    Public Sub MajUserSavesANewUserWithItsTickedOrganisationsAsAnAddition()
        ' InitNewUser runs before the form is shown, and the ID label reads "#ERR#" until the user
        ' is saved. Double-clicking row 1 ticks the organisation that is stored as "EDE67". The
        ' new user is expected to get id 3, after ids 1 and 2.
        Dim frm = New MajUser(Services)
        Dim raised As RegisteredUserUpdatedEventArgs = Nothing
        AddHandler frm.UserUpdated, Sub(s, e) raised = e
        frm.InitNewUser()
        Shown(frm)
        Assert.Equal("ID : #ERR#", Find(Of KryptonLabel)(frm, "lblIdUser").Text)
        Type(frm, "txtNom", "DURAND")
        Type(frm, "txtPrenom", "Luc")
        Row(frm, "dGrid_Organismes", 1, doubleClick:=True)
        Click(frm, "btnEnregistrer")
        Assert.True(frm.IsDisposed)
        Assert.Equal(ActionRealiseSurObjet.Add, raised.Action)
        Dim stored = Store.RegisteredUsers.Single(Function(u) u.Nom = "DURAND")
        Assert.Equal(3, stored.IdUser)
        Assert.Equal("Luc", stored.Prenom)
        Assert.Equal("EDE67", stored.AllowedOrganismesText)
    End Sub

    <Fact>
    Public Sub MajUserSavesAnEditedUserAsAnUpdateShownInTheList()
        Using frm = Shown(New GestionUsers(Services))
            Dim action As ActionRealiseSurObjet
            ' The action runs inside the modal dialog. Double-clicking row 2 adds an organisation
            ' to Martin's GDS67, which is saved as "GDS67;GDSAL". The user count stays at 2, so
            ' the edit replaced the user rather than adding one.
            OnNextDialog(Of MajUser)(
                Sub(d)
                    AddHandler d.UserUpdated, Sub(s, e) action = e.Action
                    Type(d, "txtPrenom", "Jeanne")
                    Row(d, "dGrid_Organismes", 2, doubleClick:=True)
                    Click(d, "btnEnregistrer")
                End Sub)
            Click(frm, "btnModifUser")
            Assert.Equal(ActionRealiseSurObjet.Update, action)
            Assert.Equal("Jeanne", Column(frm, "dGrid_Utilisateurs", "Prenom")(0))
            Dim stored = Store.RegisteredUsers.Single(Function(u) u.IdUser = 1)
            Assert.Equal("Jeanne", stored.Prenom)
            Assert.Equal("GDS67;GDSAL", stored.AllowedOrganismesText)
            Assert.Equal(2, Store.RegisteredUsers.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MajUserCancelStoresNothingAndUndoesTheTypedValuesButNotAnEarlierSave()
        Using frm = Shown(New GestionUsers(Services))
            ' The first dialog cancels after a typed name and a ticked row, and neither the store
            ' nor the grid changes. Then one edit is saved and a later one is cancelled; the grid
            ' keeps "Jeanne", so Cancel undoes only the changes made since the dialog opened.
            Dim raised, closed As Boolean
            OnNextDialog(Of MajUser)(
                Sub(d)
                    AddHandler d.UserUpdated, Sub() raised = True
                    Type(d, "txtNom", "AUTRE")
                    Row(d, "dGrid_Organismes", 1, doubleClick:=True)
                    Click(d, "btnAnnuler")
                    closed = Not d.Visible
                End Sub)
            Click(frm, "btnModifUser")
            Assert.True(closed)
            Assert.False(raised)
            Assert.Equal({"MARTIN GDS67", "MEYER "}, Store.RegisteredUsers.Select(Function(u) u.Nom & " " & u.AllowedOrganismesText))
            Assert.Equal({"MARTIN", "MEYER"}, Column(frm, "dGrid_Utilisateurs", "Nom"))
            OnNextDialog(Of MajUser)(
                Sub(d)
                    Type(d, "txtPrenom", "Jeanne")
                    Click(d, "btnEnregistrer")
                End Sub)
            Click(frm, "btnModifUser")
            OnNextDialog(Of MajUser)(
                Sub(d)
                    Type(d, "txtPrenom", "Anne")
                    Click(d, "btnAnnuler")
                End Sub)
            Click(frm, "btnModifUser")
            Assert.Equal("Jeanne", Column(frm, "dGrid_Utilisateurs", "Prenom")(0))
        End Using
    End Sub

    <Fact>
    Public Sub MajProfilsUserAttachesAndRemovesProfilesThenSavesThem()
        Dim frm = New MajProfilsUser(Services)
        Dim raised As RegisteredUserUpdatedEventArgs = Nothing
        AddHandler frm.UserUpdated, Sub(s, e) raised = e
        ' InitUser rejects Nothing with ArgumentNullException.
        Assert.Throws(Of ArgumentNullException)(Sub() frm.InitUser(Nothing))
        frm.InitUser(Martin)
        Shown(frm)
        Assert.Equal({"SAISIE"}, Column(frm, "dGrid_ElementsDispo", "NomProfil"))
        ' With Martin, SAISIE is available and ADMIN is attached.
        Assert.Equal({"ADMIN"}, Column(frm, "dGrid_ElementsRattachees", "NomProfil"))
        Row(frm, "dGrid_ElementsDispo", 0)
        Click(frm, "btnAjouterProfil")
        Row(frm, "dGrid_ElementsRattachees", 0)
        Click(frm, "btnRetirerProfil")
        Assert.Equal({"ADMIN"}, Column(frm, "dGrid_ElementsDispo", "NomProfil"))
        Assert.Equal({"SAISIE"}, Column(frm, "dGrid_ElementsRattachees", "NomProfil"))
        ' After the two moves, the store still holds ADMIN; moves stay in the dialog until Save
        ' writes them.
        Assert.Equal({"ADMIN"}, StoredProfiles(Martin))
        Click(frm, "btnEnregistrer")
        Assert.Equal({"SAISIE"}, StoredProfiles(Martin))
        Assert.Equal(ActionRealiseSurObjet.Update, raised.Action)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub ButtonsFollowTheListsAndRemoveAllEmptiesTheAttachedList()
        Dim frm = New MajProfilsUser(Services)
        frm.InitUser(Martin)
        Shown(frm)
        ' All five buttons are enabled when each list holds one profile. After Remove All, the two
        ' remove buttons turn off. Two Add clicks without choosing a row move both profiles back,
        ' which turns Add off; the status strip then counts 0 and 2.
        Assert.Equal({True, True, True, True, True}, Enabled(frm, "btnAjouterProfil", "btnRetirerProfil", "btnRetirerTout", "btnAnnuler", "btnEnregistrer"))
        Click(frm, "btnRetirerTout")
        Assert.Equal({"SAISIE", "ADMIN"}, Column(frm, "dGrid_ElementsDispo", "NomProfil"))
        Assert.Equal({True, False, False, True, True}, Enabled(frm, "btnAjouterProfil", "btnRetirerProfil", "btnRetirerTout", "btnAnnuler", "btnEnregistrer"))
        Click(frm, "btnAjouterProfil")
        Click(frm, "btnAjouterProfil")
        Assert.Equal({False, True, True, True, True}, Enabled(frm, "btnAjouterProfil", "btnRetirerProfil", "btnRetirerTout", "btnAnnuler", "btnEnregistrer"))
        Assert.Contains("Nb profils disponibles : 0 - Nb profils rattachés : 2", frm.Controls.OfType(Of StatusStrip)().Single().Items(0).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GestionProfilsListsTheApplicationsProfilesWithTheirCounts()
        Using frm = Shown(New GestionProfils(Services))
            ' Only application 1's profiles are listed. ADMIN has one right and one user, and
            ' SAISIE has none.
            Assert.Equal({"ADMIN", "SAISIE"}, Column(frm, "dGrid_Profils", "NomProfil"))
            Assert.Equal({"1", "0"}, Column(frm, "dGrid_Profils", "NombreDroits"))
            Assert.Equal({"1", "0"}, Column(frm, "dGrid_Profils", "NombreUtilisateurs"))
            Assert.Equal("Nb de profils : 2", frm.Controls.OfType(Of StatusStrip)().Single().Items(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub MajDroitsProfilSavesANewProfileWithItsRightsAndFlagsAsAnAddition()
        Dim frm = New MajDroitsProfil(Services)
        Dim raised As ProfilUpdatedEventArgs = Nothing
        AddHandler frm.ProfilUpdated, Sub(s, e) raised = e
        frm.InitNewProfil()
        Shown(frm)
        Assert.Equal("Gestion sanitaire", Find(Of TextBox)(frm, "txtNomApplication").Text)
        Type(frm, "txtNomProfil", "GESTION")
        Type(frm, "txtDescription", "Gestion courante")
        ' Available rights are listed SECU, TIERS, EDIT, so double-clicking row 2 attaches EDIT
        ' and the button then attaches SECU from row 0. EDIT, in row 0, gets Acces; SECU, in row
        ' 1, gets Modification.
        Row(frm, "dGrid_ElementsDispo", 2, doubleClick:=True)
        Row(frm, "dGrid_ElementsDispo", 0)
        Click(frm, "btnAjouterDroit")
        Cell(frm, "dGrid_ElementsRattachees", 0, "Acces").Value = True
        Cell(frm, "dGrid_ElementsRattachees", 1, "Modification").Value = True
        Assert.Equal({"EDIT", "SECU"}, Column(frm, "dGrid_ElementsRattachees", "CodeTypeDroit"))
        Click(frm, "btnEnregistrer")
        ' The profile dialog reports Ajout, while the user dialog reports Add. The new profile is
        ' expected to get id 4, after the three profiles of both applications.
        Assert.Equal(ActionRealiseSurObjet.Ajout, raised.Action)
        Dim stored = Store.Profils.Single(Function(p) p.NomProfil = "GESTION")
        Assert.Equal(4, stored.IdProfil)
        Assert.Equal("Gestion courante", stored.Description)
        Dim rights = Store.AffectationsDroit.Where(Function(a) a.Profil.ObjectId = stored.ObjectId)
        Assert.Equal({"EDIT True False", "SECU False True"}, rights.Select(Function(a) $"{a.CodeTypeDroit} {a.Acces} {a.Modification}"))
    End Sub

    <Fact>
    Public Sub MajDroitsProfilCancelAfterChangesStoresNothingAndUndoesTheTypedName()
        Dim frm = New MajDroitsProfil(Services)
        Dim raised As Boolean
        AddHandler frm.ProfilUpdated, Sub() raised = True
        frm.InitProfil(Admin)
        Shown(frm)
        ' Editing ADMIN: the name is retyped, all rights are removed and one is re-added, then
        ' Cancel is clicked. The store keeps only "SECU True", no event is raised, and the shared
        ' Admin object still reads "ADMIN".
        Type(frm, "txtNomProfil", "GESTION")
        Click(frm, "btnRetirerTout")
        Click(frm, "btnAjouterDroit")
        Click(frm, "btnAnnuler")
        Assert.True(frm.IsDisposed)
        Assert.False(raised)
        Assert.Equal({"SECU True"}, Store.AffectationsDroit.Select(Function(a) $"{a.CodeTypeDroit} {a.Acces}"))
        Assert.Equal("ADMIN", Admin.NomProfil)
    End Sub

    <Fact>
    Public Sub MajUsersProfilAttachesAndRemovesUsersAndTheListCountsThem()
        Using frm = Shown(New GestionProfils(Services))
            Dim dispo As String() = Nothing
            OnNextDialog(Of MajUsersProfil)(
                Sub(d)
                    ' On SAISIE (row 1), double-clicking available row 0 twice attaches MARTIN and
                    ' then MEYER. Removing attached row 0 sends MARTIN back, so only Meyer is
                    ' saved with SAISIE and each profile counts one user.
                    Row(d, "dGrid_ElementsDispo", 0, doubleClick:=True)
                    Row(d, "dGrid_ElementsDispo", 0, doubleClick:=True)
                    Row(d, "dGrid_ElementsRattachees", 0)
                    Click(d, "btnRetirerUser")
                    dispo = Column(d, "dGrid_ElementsDispo", "Nom")
                    Type(d, "txtDescription", "Saisie courante")
                    Click(d, "btnEnregistrer")
                End Sub)
            Row(frm, "dGrid_Profils", 1)
            Click(frm, "btnModifUsers")
            Assert.Equal({"MARTIN"}, dispo)
            Assert.Equal({"SAISIE"}, StoredProfiles(Meyer))
            Assert.Equal({"ADMIN"}, StoredProfiles(Martin))
            Assert.Equal({"1", "1"}, Column(frm, "dGrid_Profils", "NombreUtilisateurs"))
            ' Store.Profils(1) is SAISIE, by the order in which the constructor added the
            ' profiles.
            Assert.Equal("Saisie courante", Store.Profils(1).Description)
            OnNextDialog(Of MajUsersProfil)(
                Sub(d)
                    ' A name typed and then cancelled leaves the profile list showing ADMIN and
                    ' SAISIE.
                    Type(d, "txtNomProfil", "AUTRE")
                    Click(d, "btnAnnuler")
                End Sub)
            Click(frm, "btnModifUsers")
            Assert.Equal({"ADMIN", "SAISIE"}, Column(frm, "dGrid_Profils", "NomProfil"))
        End Using
    End Sub

End Class
