Imports System.IO
Imports GallaTor.Objets.References
Imports InMemoryDatabase
Imports Lordaren.BusinessLogic.Editions
Imports Lordaren.InterServices.Objets
Imports Lordaren.Winforms.KryptonToolkit.Forms.Editions
Imports Microsoft.Extensions.DependencyInjection
Imports Xunit

''' <summary>Templates of this year and the last, zones, more tiers, and a fresh printer folder.</summary>
Friend Module EditionFixture

    ''' <summary>
    ''' The current year, read once for the module. The templates of year An are the ones the
    ''' screens list first, and An - 1 holds only the past Cotisation.
    ''' </summary>
    Friend ReadOnly An As Integer = Date.Now.Year

    ''' <summary>
    ''' Builds on SignIn and adds to the same static Store. It adds five templates, the zone each
    ''' organisation mails to, and three more cheptels. It returns the new print folder through
    ''' dossier, so a test passing _Dossier lets the base class delete it. The folder is only named
    ''' here, not created.
    ''' </summary>
    Friend Function SignInEditions(ByRef dossier As String) As IServiceProvider
        Dim services = SignIn()
        ' Arguments follow Modele. Template 4 shares code 10 with template 1 but is last year's.
        ' Template 3 is limited to CPL and CPLV, so unticking those two categories hides it.
        ' Template 3 alone has no reprint, and templates 2 and 5 alone let the user choose
        ' tracking.
        Store.Modeles.AddRange({
            Modele(1, 10, An, "GDS67", "Cotisation", False, False, True, ""),
            Modele(2, 20, An, "GDS67", "Questionnaire", True, True, True, ""),
            Modele(3, 30, An, "GDS67", "Prophylaxie laitiers", True, False, False, "CPL,CPLV"),
            Modele(4, 10, An - 1, "GDS67", "Cotisation passée", False, False, True, ""),
            Modele(5, 40, An, "GDSAL", "Enquête allaitants", True, True, True, "CPV")})
        ' GDS67 mails to Bas-Rhin and GDSAL to all of Alsace. The mass-edition test expects the
        ' departement selector to follow this zone when the organisation changes.
        Store.ZonesOrganismes.Add(New KeyValuePair(Of String, Departement)("GDS67", Departement.BasRhin))
        Store.ZonesOrganismes.Add(New KeyValuePair(Of String, Departement)("GDSAL", Departement.Alsace))
        ' Autre overwrites the bovine category and departement that NewTiers gave. FR68000002 lies
        ' in Haut-Rhin, the other two in Bas-Rhin. Rucher Klein gets no category at all.
        Store.Tiers.Add(Autre(NewTiers(TypeTiersEnum.Cheptel, "68000002", "", "EARL des Prés", "2015-01-01", "", True), "Viande", Departement.HautRhin))
        Store.Tiers.Add(Autre(NewTiers(TypeTiersEnum.Cheptel, "67000005", "", "Ferme Schmitt", "2011-01-01", "", True), "Mixte", Departement.BasRhin))
        Store.Tiers.Add(Autre(NewTiers(TypeTiersEnum.Cheptel, "67000006", "", "Rucher Klein", "2018-01-01", "", False), "", Departement.BasRhin))
        ' The GUID (in "N" format, without dashes) makes each call's folder new, so letters from
        ' other tests are never counted.
        dossier = Path.Combine(Path.GetTempPath(), "editions-" & Guid.NewGuid().ToString("N"))
        ' The screens print into the folder set on the shared EditionSettings, and Lettres reads
        ' it back.
        services.GetRequiredService(Of EditionSettings)().DossierImpression = dossier
        Return services
    End Function

    ''' <summary>Letters sent, some answered, some old enough to remind.</summary>
    Friend Sub Envois()
        ' Nine letters, stored in this order, which tests index into (Store.Editions(2) is the
        ' third). The arguments are template, tiers, days ago, rank, tracking and reply code; an
        ' empty code means unanswered. FR67000003 got Questionnaire twice: rank 1 ninety days ago
        ' and rank 2 forty-five days ago.
        Envoi(2, "FR67000001", 60, 1, True, "OK")
        Envoi(2, "FR67000003", 90, 1, True, "")
        Envoi(2, "FR67000003", 45, 2, True, "")
        Envoi(2, "FR67000005", 40, 1, True, "")
        Envoi(2, "FR67000006", 10, 1, True, "")
        Envoi(2, "FR68000002", 100, 1, True, "")
        Envoi(5, "FR67000003", 120, 1, True, "RE")
        Envoi(3, "FR67000003", 150, 1, True, "OK")
        Envoi(1, "FR67000003", 200, 1, False, "")
    End Sub

    ''' <summary>
    ''' IdHistorique follows the insertion order, and the date is now minus joursAvant days.
    ''' </summary>
    Friend Sub Envoi(modele As Integer, tiers As String, joursAvant As Integer, rang As Integer, suivi As Boolean, code As String)
        Store.Editions.Add(New EditionHistorique With {.IdHistorique = Store.Editions.Count + 1, .IdEdition = modele, .Annee = An,
            .IdentifiantTiers = tiers, .DateHeureEdition = Date.Now.AddDays(-joursAvant), .Rang = rang, .SuiviReponse = suivi, .CodeReponse = code})
    End Sub

    ''' <summary>
    ''' Categories are split on commas with empty entries dropped, so "" gives an empty list.
    ''' </summary>
    Friend Function Modele(id As Integer, code As Integer, annee As Integer, org As String, titre As String, suivi As Boolean, choix As Boolean, reedition As Boolean, categories As String) As ModeleEdition
        Return New ModeleEdition With {.IdEdition = id, .CodeModele = code, .Annee = annee, .IdOrganisme = org, .Titre = titre,
            .AvecSuiviReponse = suivi, .AutoriseChoixSuivi = choix, .HasReedition = reedition,
            .Categories = categories.Split({","c}, StringSplitOptions.RemoveEmptyEntries).ToList()}
    End Function

    ''' <summary>
    ''' Changes and returns the same tiers, so it can wrap NewTiers inline.
    ''' </summary>
    Private Function Autre(t As Tiers, categorie As String, dept As Departement) As Tiers
        t.CategorieCheptelBovin = categorie
        t.Departement = dept
        Return t
    End Function

    ''' <summary>
    ''' Shows the form without blocking, then lets queued messages run before the test reads its
    ''' controls. DirectCast throws InvalidCastException if the form is not a T.
    ''' </summary>
    Friend Function Ouvre(Of T As Form)(frm As Form) As T
        frm.Show()
        Application.DoEvents()
        Return DirectCast(frm, T)
    End Function

    ''' <summary>Picks the entry of the combo inside a selector by the text it shows.</summary>
    Friend Sub Choisit(selector As Control, texte As String)
        ' Single throws unless the selector has exactly one direct ComboBox child. FindStringExact
        ' gives -1 for text no entry shows, which clears the selection rather than failing.
        Dim combo = selector.Controls.OfType(Of ComboBox)().Single()
        combo.SelectedIndex = combo.FindStringExact(texte)
        Application.DoEvents()
    End Sub

    Friend Function Statut(frm As Form) As String
        ' Reads the first item of the form's only status strip; tests compare it with the whole
        ' count text.
        Return frm.Controls.OfType(Of StatusStrip)().Single().Items(0).Text
    End Function

    Friend Function Colonne(grid As DataGridView, index As Integer) As String()
        ' FormattedValue is what the cell displays. CStr turns a check box cell's Boolean into
        ' "True" or "False", so every column compares as strings.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(index).FormattedValue)).ToArray()
    End Function

    ''' <summary>Clicks a row's check box: the grid toggles the value being edited and raises its events.</summary>
    Friend Sub CliqueCase(grid As DataGridView, ligne As Integer)
        ' Making column 0 of the row current first puts that check box under edit.
        ' OnCellContentClick is protected, hence the reflection call, with the same column and
        ' row.
        grid.CurrentCell = grid.Rows(ligne).Cells(0)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, ligne)})
    End Sub

    Friend Function Lettres(dossier As String) As String()
        ' A missing folder means nothing was printed. Files are read in name order, so the result
        ' has a stable order.
        If Not Directory.Exists(dossier) Then Return {}
        Return Directory.GetFiles(dossier).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToArray()
    End Function

    ''' <summary>Answers the next Yes/No box with its first button, Yes.</summary>
    Friend Sub RepondOui()
        ' The Yes/No box blocks inside the click that opens it, so call this before that click.
        ' The Windows Forms timer still ticks during the modal loop, every 50 ms, until a modal
        ' form appears.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If modal Is Nothing Then Exit Sub
                timer.Stop()
                ' Stops before clicking so only one box is answered, and presses the first Button
                ' among the box's direct controls.
                modal.Controls.OfType(Of Button)().First().PerformClick()
            End Sub
        timer.Start()
    End Sub

    Friend Sub Clique(root As Control, nom As String)
        ' PerformClick raises Click only on a button that can be selected, so clicking a disabled
        ' button does nothing. DoEvents lets messages the click queued run before the asserts.
        Find(Of Button)(root, nom).PerformClick()
        Application.DoEvents()
    End Sub

End Module

''' <summary>Removes the letters a test printed.</summary>
Public MustInherit Class EditionTestsBase
    Implements IDisposable

    ''' <summary>
    ''' Filled by SignInEditions through its ByRef argument when a test opens its screen; Nothing if
    ''' it never does.
    ''' </summary>
    Protected _Dossier As String

    ''' <summary>
    ''' xUnit builds one instance per test and disposes it afterwards, so each test's letter folder
    ''' is deleted with all it holds.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _Dossier IsNot Nothing AndAlso Directory.Exists(_Dossier) Then Directory.Delete(_Dossier, True)
    End Sub

End Class

Public Class EditionPonctuelleTests
    Inherits EditionTestsBase

    ''' <summary>
    ''' Each call signs in again and sets a new folder in _Dossier; each test here calls it once.
    ''' </summary>
    Private Function Ecran() As EditionPonctuelle
        Return Ouvre(Of EditionPonctuelle)(Example.Screens.OpenEditionPonctuelle(SignInEditions(_Dossier)))
    End Function

    Private Shared Sub Ajoute(frm As Form, numero As String)
        ' The number is typed without FR; the grid is expected to show it with the prefix.
        Find(Of TextBox)(frm, "txtNumTiers").Text = numero
        Clique(frm, "Btn_Ajouter")
    End Sub

    Private Shared Sub Courrier(frm As Form, titre As String)
        Dim combo = Find(Of ComboBox)(frm, "Combo_Document")
        combo.SelectedIndex = combo.FindStringExact(titre)
    End Sub

    Private Shared Function Modeles(frm As Form) As String()
        ' The items are the ModeleEdition objects themselves, so titles are read from them, not
        ' from the displayed text.
        Return Find(Of ComboBox)(frm, "Combo_Document").Items.Cast(Of ModeleEdition)().Select(Function(m) m.Titre).ToArray()
    End Function

    <Fact>
    Public Sub TheTemplatesFollowTheYearAndOrganisation()
        Dim frm = Ecran()
        ' GDS67 this year lists templates 1 to 3. Last year leaves only template 4. GDSAL has
        ' nothing last year, so the list is empty and tiers entry disabled. Back to this year
        ' gives GDSAL's template 5.
        Assert.Equal({"Cotisation", "Questionnaire", "Prophylaxie laitiers"}, Modeles(frm))
        Choisit(Find(Of Control)(frm, "ctlAnnee"), (An - 1).ToString())
        Assert.Equal({"Cotisation passée"}, Modeles(frm))
        Find(Of Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector)(frm, "ctlOrganisme").Organisme = GdsAl
        Assert.Empty(Modeles(frm))
        Assert.False(Find(Of Control)(frm, "ctlTiers").Enabled)
        Choisit(Find(Of Control)(frm, "ctlAnnee"), An.ToString())
        Assert.Equal({"Enquête allaitants"}, Modeles(frm))
    End Sub

    <Fact>
    Public Sub AjouterAddsTheTypedTiersButNoUnknownOne()
        Dim frm = Ecran()
        ' A known number, an unknown one, then the first again. A single ticked row is expected,
        ' so unknown and duplicate numbers are both dropped.
        Ajoute(frm, "67000001")
        Ajoute(frm, "67999999")
        Ajoute(frm, "67000001")
        Dim grid = Find(Of DataGridView)(frm, "Grid_Eleveur")
        Assert.Equal({"FR67000001"}, Colonne(grid, 1))
        Assert.Equal({"GAEC du Moulin"}, Colonne(grid, 2))
        Assert.Equal("Nb éléments : 1  -  Nb éléments sélect. : 1", Statut(frm))
    End Sub

    <Fact>
    Public Sub SupprimerRemovesTheCurrentTiers()
        Dim frm = Ecran()
        Ajoute(frm, "67000001")
        Ajoute(frm, "67000003")
        Dim grid = Find(Of DataGridView)(frm, "Grid_Eleveur")
        ' Row 0 is made current so Supprimer removes FR67000001, leaving FR67000003.
        grid.CurrentCell = grid.Rows(0).Cells(1)
        Clique(frm, "Btn_Supprimer")
        Assert.Equal({"FR67000003"}, Colonne(grid, 1))
        Assert.Equal("", Find(Of TextBox)(frm, "txtNumTiers").Text)
    End Sub

    <Fact>
    Public Sub SelectNoneAndSelectAllChangeTheCountAndPrint()
        Dim frm = Ecran()
        Ajoute(frm, "67000001")
        Ajoute(frm, "67000003")
        ' With nothing ticked, Print is expected to be disabled; ticking all enables it again.
        Clique(frm, "btnSelectNone")
        Assert.Equal("Nb éléments : 2  -  Nb éléments sélect. : 0", Statut(frm))
        Assert.False(Find(Of Control)(frm, "Btn_Print").Enabled)
        Assert.Equal({"False", "False"}, Colonne(Find(Of DataGridView)(frm, "Grid_Eleveur"), 0))
        Clique(frm, "btnSelectAll")
        Assert.Equal("Nb éléments : 2  -  Nb éléments sélect. : 2", Statut(frm))
        Assert.True(Find(Of Control)(frm, "Btn_Print").Enabled)
    End Sub

    <Fact>
    Public Sub PrintWritesALetterPerTickedTiersAndRecordsIt()
        Dim frm = Ecran()
        Courrier(frm, "Questionnaire")
        Ajoute(frm, "67000001")
        Ajoute(frm, "67000003")
        ' Added rows come ticked. The click unticks row 0, FR67000001, so one letter and one
        ' record, for FR67000003, are expected.
        CliqueCase(Find(Of DataGridView)(frm, "Grid_Eleveur"), 0)
        Assert.Equal("Nb éléments : 2  -  Nb éléments sélect. : 1", Statut(frm))
        Clique(frm, "Btn_Print")
        Dim lettre = Assert.Single(Lettres(_Dossier))
        Assert.Contains("Questionnaire", lettre)
        Assert.Contains("FR67000003 EARL Weber", lettre)
        Assert.Contains(An.ToString(), lettre)
        Dim envoi = Assert.Single(Store.Editions)
        ' Template 2, the year on screen, and rank 1 for a first letter. Tracking is on because
        ' the tracking box starts checked for Questionnaire.
        Assert.Equal({2, An, 1}, {envoi.IdEdition, envoi.Annee, envoi.Rang})
        Assert.Equal("FR67000003", envoi.IdentifiantTiers)
        Assert.True(envoi.SuiviReponse)
    End Sub

    <Fact>
    Public Sub TheTrackingBoxFollowsTheTemplateAndDecidesWhatIsRecorded()
        Dim frm = Ecran()
        Dim suivi = Find(Of CheckBox)(frm, "Ck_SuiviReponse")
        ' Before any template is picked, the tracking box is hidden and unchecked.
        Assert.False(suivi.Visible Or suivi.Checked)
        Courrier(frm, "Questionnaire")
        Assert.True(suivi.Visible And suivi.Checked)
        suivi.Checked = False
        Ajoute(frm, "67000001")
        Clique(frm, "Btn_Print")
        Courrier(frm, "Prophylaxie laitiers")
        Assert.False(suivi.Visible)
        Assert.True(suivi.Checked)
        Ajoute(frm, "67000001")
        Clique(frm, "Btn_Print")
        ' Questionnaire shows the box, and unticking it records False. Prophylaxie laitiers tracks
        ' without choice, so it hides the box and puts it back ticked, recording True.
        Assert.Equal({False, True}, Store.Editions.Select(Function(h) h.SuiviReponse))
    End Sub

End Class

Public Class EditionMasseTests
    Inherits EditionTestsBase

    Private Function Ecran() As Form
        ' The screen's type is not named here, so it is handled as a plain Form and its controls
        ' are found by name.
        Return Ouvre(Of Form)(Example.Screens.OpenEditionMasse(SignInEditions(_Dossier)))
    End Function

    Private Shared Function Modeles(frm As Form) As String()
        ' cmbDocument wraps one ComboBox, like ctlAnnee, so the titles come from the items'
        ' ToString.
        Return Find(Of Control)(frm, "cmbDocument").Controls.OfType(Of ComboBox)().Single().Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
    End Function

    Private Shared Sub Recherche(frm As Form, modele As String, max As String)
        Choisit(Find(Of Control)(frm, "cmbDocument"), modele)
        Find(Of TextBox)(frm, "txtValeur").Text = max
        Clique(frm, "btnRechercher")
    End Sub

    <Fact>
    Public Sub TheTemplatesFollowYearOrganisationAndCategories()
        Dim frm = Ecran()
        Assert.Equal({"Cotisation", "Questionnaire", "Prophylaxie laitiers"}, Modeles(frm))
        ' Unticking CPL and CPLV hides template 3, whose Categories are exactly those two.
        Find(Of CheckBox)(frm, "ckElevCPL").Checked = False
        Find(Of CheckBox)(frm, "ckElevCPLV").Checked = False
        Assert.Equal({"Cotisation", "Questionnaire"}, Modeles(frm))
        Find(Of Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector)(frm, "ctlOrganisme").Organisme = GdsAl
        Assert.Equal({"Enquête allaitants"}, Modeles(frm))
        ' Changing the organisation also moves the departement selector to GDSAL's zone, Alsace.
        Assert.Equal(Departement.Alsace, Find(Of Lordaren.Winforms.KryptonToolkit.Controls.DepartementSelector)(frm, "ctlDepartement").Departement)
        Choisit(Find(Of Control)(frm, "ctlAnnee"), (An - 1).ToString())
        ' GDSAL has no template last year: the list is empty and the search button disabled.
        Assert.Empty(Modeles(frm))
        Assert.False(Find(Of Control)(frm, "btnRechercher").Enabled)
    End Sub

    <Fact>
    Public Sub RechercherFillsTheRecipientsUpToTheMaximum()
        Dim frm = Ecran()
        Dim grid = Find(Of DataGridView)(frm, "Grid_Eleveur")
        Recherche(frm, "Cotisation", "2")
        ' With a maximum of 2, the first two of the four Bas-Rhin tiers are listed in number
        ' order. Haut-Rhin's FR68000002 is never listed.
        Assert.Equal({"FR67000001", "FR67000003"}, Colonne(grid, 1))
        Recherche(frm, "Cotisation", "0")
        ' A maximum of 0, like an empty one, is expected to mean no limit, and every found row
        ' comes ticked.
        Assert.Equal({"FR67000001", "FR67000003", "FR67000005", "FR67000006"}, Colonne(grid, 1))
        Assert.Equal("Nb éléments : 4  -  Nb éléments sélect. : 4", Statut(frm))
        Recherche(frm, "Prophylaxie laitiers", "")
        ' Template 3's categories leave out Rucher Klein, which has no category.
        Assert.Equal({"FR67000001", "FR67000003", "FR67000005"}, Colonne(grid, 1))
        Find(Of CheckBox)(frm, "ckElevCPL").Checked = False
        Recherche(frm, "Cotisation", "")
        ' Cotisation has no categories, yet FR67000001 and FR67000003 go once CPL is unticked, so
        ' the category boxes filter the tiers themselves.
        Assert.Equal({"FR67000005", "FR67000006"}, Colonne(grid, 1))
    End Sub

    <Fact>
    Public Sub PrintWritesTheTickedLetters()
        Dim frm = Ecran()
        Recherche(frm, "Questionnaire", "3")
        ' Three ticked rows; unticking row 0 leaves letters for FR67000003 and FR67000005, each
        ' recorded.
        CliqueCase(Find(Of DataGridView)(frm, "Grid_Eleveur"), 0)
        Clique(frm, "btnPrint")
        Dim ecrites = Lettres(_Dossier)
        Assert.Equal(2, ecrites.Length)
        Assert.Contains("FR67000003 EARL Weber", String.Join("", ecrites))
        Assert.Equal({"FR67000003", "FR67000005"}, Store.Editions.Select(Function(h) h.IdentifiantTiers).OrderBy(Function(i) i))
    End Sub

End Class
Public Class EditionRelancesTests
    Inherits EditionTestsBase

    <Fact>
    Public Sub RechercherListsTheUnansweredLettersOldEnoughAtMostTheMaximum()
        ' Envois runs after the screen opens, so the letters exist by the search, not at load.
        Dim frm = Ouvre(Of Form)(Example.Screens.OpenEditionRelances(SignInEditions(_Dossier)))
        Envois()
        Find(Of TextBox)(frm, "Txt_MaxElev").Text = "2"
        Clique(frm, "Btn_Rechercher")
        Dim grid = Find(Of DataGridView)(frm, "Grid_Eleveur")
        ' Candidates are the tracked, unanswered letters, one per tiers, oldest first. FR68000002
        ' is at 100 days and FR67000003's rank-2 letter at 45; the maximum of 2 cuts off
        ' FR67000005 (40) and FR67000006 (10).
        Assert.Equal({"FR68000002", "FR67000003"}, Colonne(grid, 1))
        Find(Of TextBox)(frm, "Txt_MaxElev").Text = ""
        ' At 42 days, the letters of 100 and 45 days pass and those of 40 and 10 do not. At 5 days
        ' all four pass.
        Find(Of TextBox)(frm, "Txt_NbJours").Text = "42"
        Clique(frm, "Btn_Rechercher")
        Assert.Equal({"FR68000002", "FR67000003"}, Colonne(grid, 1))
        Find(Of TextBox)(frm, "Txt_NbJours").Text = "5"
        Clique(frm, "Btn_Rechercher")
        Assert.Equal({"FR68000002", "FR67000003", "FR67000005", "FR67000006"}, Colonne(grid, 1))
        ' Any U+FFFD character in the status is read as é before comparing, so only the counts are
        ' checked.
        Assert.Equal("Nb éditions : 4  -  Nb éditions sélect. : 4", Statut(frm).Replace(ChrW(&HFFFD), "é"))
    End Sub

    <Fact>
    Public Sub PrintRecordsTheRemindersAtTheNextRank()
        Dim frm = Ouvre(Of Form)(Example.Screens.OpenEditionRelances(SignInEditions(_Dossier)))
        Envois()
        Clique(frm, "Btn_Rechercher")
        ' The search ticks every row it lists. Clicking the third row's box unticks it, leaving
        ' two reminders.
        CliqueCase(Find(Of DataGridView)(frm, "Grid_Eleveur"), 2)
        Clique(frm, "Btn_Print")
        ' Skip(9) passes over Envois' nine letters. Each reminder is one rank above the letter it
        ' follows up: 1 becomes 2, 2 becomes 3.
        Dim relances = Store.Editions.Skip(9).Select(Function(h) h.IdentifiantTiers & " " & h.Rang)
        Assert.Equal({"FR68000002 2", "FR67000003 3"}, relances)
        Dim ecrites = Lettres(_Dossier)
        Assert.Equal(2, ecrites.Length)
        Assert.Contains("Relance n° 2", String.Join("", ecrites))
    End Sub

End Class

Public Class EnregistreReponsesTests
    Inherits EditionTestsBase

    Private Function Ecran() As Form
        ' Opens the screen, stores the nine letters, then searches with the screen's defaults.
        Dim frm = Ouvre(Of Form)(Example.Screens.OpenEnregistreReponses(SignInEditions(_Dossier)))
        Envois()
        Clique(frm, "Btn_Rechercher")
        Return frm
    End Function

    <Fact>
    Public Sub RechercherListsTheUnansweredLettersOfTheDepartement()
        Dim frm = Ecran()
        Dim grid = Find(Of DataGridView)(frm, "Grid_Eleveur")
        ' Only unanswered tracked letters of Bas-Rhin tiers, rows unticked. FR67000003 appears
        ' once, by its rank-2 letter, which column 5 shows as Relance n° 1.
        Assert.Equal({"FR67000003", "FR67000005", "FR67000006"}, Colonne(grid, 1))
        Assert.Equal({"Relance n° 1", "", ""}, Colonne(grid, 5))
        Assert.Equal({"False", "False", "False"}, Colonne(grid, 0))
    End Sub

    <Fact>
    Public Sub ValidationRecordsOkAndTheLetterLeavesTheNextSearch()
        Dim frm = Ecran()
        CliqueCase(Find(Of DataGridView)(frm, "Grid_Eleveur"), 0)
        Clique(frm, "Btn_Validation")
        ' Validation writes OK on the third stored letter, the rank-2 one shown; the rank-1 letter
        ' before it keeps its empty code.
        Assert.Equal("OK", Store.Editions(2).CodeReponse)
        Assert.Equal("", Store.Editions(1).CodeReponse)
        Clique(frm, "Btn_Rechercher")
        Assert.Equal({"FR67000005", "FR67000006"}, Colonne(Find(Of DataGridView)(frm, "Grid_Eleveur"), 1))
        Clique(frm, "btnSelectAll")
        Clique(frm, "Btn_Validation")
        ' The answered letter no longer shows, so selecting all validates the fourth and fifth
        ' stored letters, FR67000005's and FR67000006's.
        Assert.Equal({"OK", "OK"}, {Store.Editions(3).CodeReponse, Store.Editions(4).CodeReponse})
    End Sub

    <Fact>
    Public Sub ReeditionReprintsTheTickedLettersAsTheyWereButNoneOfATemplateWithoutReprint()
        Dim frm = Ecran()
        CliqueCase(Find(Of DataGridView)(frm, "Grid_Eleveur"), 0)
        Clique(frm, "Btn_Reedition")
        Dim lettre = Assert.Single(Lettres(_Dossier))
        Assert.Contains("FR67000003 EARL Weber", lettre)
        Assert.Contains("Relance n° 1", lettre)
        ' Reprinting adds no history record: still nine.
        Assert.Equal(9, Store.Editions.Count)
        ' A tracked letter of template 3, whose template has no reprint. The later Reedition is
        ' expected to add no file, so only the earlier letter remains.
        Envoi(3, "FR67000005", 30, 1, True, "")
        Dim combo = Find(Of ComboBox)(frm, "Combo_Document")
        combo.SelectedIndex = combo.FindStringExact("Prophylaxie laitiers")
        Clique(frm, "Btn_Rechercher")
        Clique(frm, "btnSelectAll")
        Assert.Equal({"FR67000005"}, Colonne(Find(Of DataGridView)(frm, "Grid_Eleveur"), 1))
        Clique(frm, "Btn_Reedition")
        Assert.Single(Lettres(_Dossier))
    End Sub

End Class

Public Class HistoriqueEditionsTests
    Inherits EditionTestsBase

    Private Function Ecran(numero As String) As Form
        ' Envois runs after opening, so the search after it finds all nine letters.
        Dim frm = Ouvre(Of Form)(Example.Screens.OpenHistoriqueEditions(SignInEditions(_Dossier)))
        Envois()
        Cherche(frm, numero)
        Return frm
    End Function

    Private Shared Sub Cherche(frm As Form, numero As String)
        Find(Of TextBox)(frm, "txtNumTiers").Text = numero
        Clique(frm, "btnRechercher")
    End Sub

    <Fact>
    Public Sub AFoundTiersListsItsLettersWithTheReplyColours()
        Dim frm = Ecran("67000003")
        Dim grid = Find(Of DataGridView)(frm, "dGrid_Editions")
        Dim couleurs As New List(Of Color)
        ' CellFormatting also fires for the FormattedValue reads Colonne makes, so couleurs
        ' gathers column 0's colours in row order; only the first four are checked.
        AddHandler grid.CellFormatting, Sub(s, e) If e.ColumnIndex = 0 Then couleurs.Add(e.CellStyle.ForeColor)
        Dim suivis = Colonne(grid, 0)
        ' FR67000003's letters, newest first: the two unanswered Questionnaire letters (rank 2,
        ' then rank 1), template 5 answered RE, template 3 answered OK, and template 1 sent
        ' untracked.
        Assert.Equal({"En attente", "En attente", "Réponse RE", "Réponse OK", "Sans suivi"}, suivis)
        Assert.Equal({Color.Red, Color.Red, Color.PaleVioletRed, Color.Green}, couleurs.Take(4))
        Assert.Equal({"Relance n° 1", "", "", "", ""}, Colonne(grid, 6))
        Assert.Equal("Nb d'édition(s) : 5", Statut(frm))
    End Sub

    <Fact>
    Public Sub SupprimerAfterYesRemovesTheLastRankedLetter()
        Dim frm = Ecran("67000003")
        Dim grid = Find(Of DataGridView)(frm, "dGrid_Editions")
        Dim supprimer = Find(Of Button)(frm, "Btn_Supprimer")
        ' Row 1, rank 1 with a rank 2 after it, and row 2, answered RE, are expected not to be
        ' deletable. Row 0, the rank-2 letter, is.
        grid.CurrentCell = grid.Rows(1).Cells(0)
        Assert.False(supprimer.Enabled)
        grid.CurrentCell = grid.Rows(2).Cells(0)
        Assert.False(supprimer.Enabled)
        grid.CurrentCell = grid.Rows(0).Cells(0)
        ' Armed before the click, since the confirmation box blocks inside it.
        RepondOui()
        Clique(frm, "Btn_Supprimer")
        Assert.DoesNotContain(Store.Editions, Function(h) h.IdentifiantTiers = "FR67000003" AndAlso h.Rang = 2)
        Assert.Equal(4, grid.Rows.Count)
        grid.CurrentCell = grid.Rows(0).Cells(0)
        ' After deletion, the rank-1 letter is the last rank, so row 0 can be deleted in turn.
        Assert.True(supprimer.Enabled)
    End Sub

    <Fact>
    Public Sub ReeditionReprintsALetterWhoseTemplateAllowsIt()
        Dim frm = Ecran("67000003")
        Dim grid = Find(Of DataGridView)(frm, "dGrid_Editions")
        ' Row 3 is template 3, which has no reprint. Row 0, template 2 rank 2, is reprinted with
        ' its reminder text and no new record.
        grid.CurrentCell = grid.Rows(3).Cells(0)
        Assert.False(Find(Of Button)(frm, "Btn_Reedition").Enabled)
        grid.CurrentCell = grid.Rows(0).Cells(0)
        Clique(frm, "Btn_Reedition")
        Dim lettre = Assert.Single(Lettres(_Dossier))
        Assert.Contains("Questionnaire", lettre)
        Assert.Contains("Relance n° 1", lettre)
        Assert.Equal(9, Store.Editions.Count)
    End Sub

    <Fact>
    Public Sub AnUnknownTiersEmptiesTheList()
        Dim frm = Ecran("67000003")
        Dim message = CloseNextModal()
        Cherche(frm, "67999999")
        Assert.Contains("Tiers inconnu", message())
        ' An unknown number empties the grid and sets the count to 0, rather than keeping the
        ' previous tiers' five letters.
        Assert.Equal(0, Find(Of DataGridView)(frm, "dGrid_Editions").Rows.Count)
        Assert.Equal("Nb d'édition(s) : 0", Statut(frm))
    End Sub

End Class
