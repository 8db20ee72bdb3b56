Imports System.Reflection
Imports GallaTor.Objets.References
Imports Lordaren.InterServices.Objets
Imports Lordaren.Winforms.KryptonToolkit.Controls
Imports Lordaren.Apps.GestIpg
Imports Microsoft.Extensions.DependencyInjection
Imports Xunit

''' <summary>
''' These tests host the tiers number selector on a form and drive it through its text box and
''' properties, against the rows that SignIn stores.
''' </summary>
Public Class TiersSelectorTests

    ''' <summary>
    ''' The text box is set, then the hosting form validates, as leaving the box would. This needs
    ''' Host to have run first, or FindForm returns Nothing.
    ''' </summary>
    Private Shared Function Typed(ctl As TiersSelector, numero As String) As TiersSelector
        Find(Of TextBox)(ctl, "txtNumTiers").Text = numero
        ctl.FindForm().ValidateChildren()
        Return ctl
    End Function

    <Fact>
    Public Sub ValidCheptelNumberTypedLoadsTheTiers()
        SignIn()
        Dim ctl = Host(New TiersSelector())
        Dim loaded As TiersEventArgs = Nothing
        AddHandler ctl.TiersLoaded, Sub(s, e) loaded = e
        Typed(ctl, "67000001")
        ' With the default type Cheptel, the typed "67000001" is reported in its formatted form
        ' with "FR" in front.
        Assert.Equal("FR67000001", loaded.FormattedNumeroTiers)
        Assert.Equal("GAEC du Moulin", ctl.Tiers.Denomination)
    End Sub

    <Fact>
    Public Sub UnknownNumberRaisesNotFoundAndSetsTheError()
        SignIn()
        Dim ctl = Host(New TiersSelector())
        Dim notFound As Boolean
        AddHandler ctl.TiersNotFound, Sub() notFound = True
        Typed(ctl, "67999999")
        Assert.True(notFound)
        Assert.Null(ctl.Tiers)
        ' The error provider is a private field, read by reflection. Its message for the box names
        ' the formatted unknown number.
        Dim errors = DirectCast(GetType(TiersSelector).GetField("_ErrProvider", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ctl), ErrorProvider)
        Assert.Contains("FR67999999", errors.GetError(Find(Of TextBox)(ctl, "txtNumTiers")))
    End Sub

    <Fact>
    Public Sub IncompleteNumberLoadsNothing()
        SignIn()
        Dim ctl = Host(New TiersSelector())
        Dim loading As Boolean
        AddHandler ctl.TiersLoading, Sub() loading = True
        ' This number is one digit shorter than the cheptel numbers stored by SignIn, so it counts
        ' as incomplete and no load starts.
        Typed(ctl, "6700000")
        Assert.False(ctl.NumeroTiersComplete)
        Assert.False(loading)
        Assert.Null(ctl.Tiers)
    End Sub

    <Fact>
    Public Sub AllowedTiersLimitsTheTypesOffered()
        SignIn()
        Dim ctl = Host(New TiersSelector())
        ' Restricting the allowed types moves the selection to the allowed type. Asking for
        ' Cheptel afterwards leaves it unchanged, and the filter None leaves no type selected.
        ctl.AllowedTiers = TiersFilterMode.EntrepriseAgricole
        Assert.Equal(TypeTiersEnum.EntrepriseAgricole, ctl.TypeSelectedTiers)
        ctl.SelectTypeTiers(TypeTiersEnum.Cheptel)
        Assert.Equal(TypeTiersEnum.EntrepriseAgricole, ctl.TypeSelectedTiers)
        ctl.AllowedTiers = TiersFilterMode.None
        Assert.Equal(TypeTiersEnum.None, ctl.TypeSelectedTiers)
    End Sub

    <Fact>
    Public Sub StartsWithTheUsersDefaultType()
        SignIn(TypeTiersEnum.EntrepriseAgricole)
        Dim ctl = Host(New TiersSelector())
        Assert.Equal(TypeTiersEnum.EntrepriseAgricole, ctl.TypeSelectedTiers)
        ' With the user's default type EntrepriseAgricole, the header box shows "E".
        Assert.Equal("E", Find(Of TextBox)(ctl, "txtEnteteNumero").Text)
    End Sub

    <Fact>
    Public Sub NumeroTiersOfAnotherTypeSelectsThatTypeAndLoadsTheTiers()
        SignIn()
        InMemoryDatabase.Store.Tiers.Add(NewTiers(TypeTiersEnum.EntrepriseAgricole, "000001234", "", "SCEA Les Vergers", "2012-06-01", "", False))
        Dim ctl = Host(New TiersSelector())
        ' Assigning a number of another type switches the selected type to it, fills the box
        ' without the header, and loads the tiers added just above.
        ctl.NumeroTiers = New IdentifiantTiers("000001234", TypeTiersEnum.EntrepriseAgricole)
        Assert.Equal(TypeTiersEnum.EntrepriseAgricole, ctl.TypeSelectedTiers)
        Assert.Equal("000001234", Find(Of TextBox)(ctl, "txtNumTiers").Text)
        Assert.Equal("SCEA Les Vergers", ctl.Tiers.Denomination)
    End Sub

    ''' <summary>A host's loader whose database fails on the first call only.</summary>
    Private Class FailingOnceLoader
        Implements ITiersLoader
        Private _Failed As Boolean
        Public Function LoadTiers(numero As IdentifiantTiers) As Tiers Implements ITiersLoader.LoadTiers
            ' The flag is set before the throw, so only the first call fails and later calls go
            ' through to the real TiersLoader.
            If Not _Failed Then _Failed = True : Throw New InvalidOperationException("Base indisponible")
            Return New TiersLoader().LoadTiers(numero)
        End Function
    End Class

    <Fact>
    Public Sub ALoadThatFailsDoesNotBlockTheNextLoad()
        SignIn()
        Dim services As New ServiceCollection()
        services.AddSingleton(New GestIpgRuntimeSettings With {.User = InMemoryDatabase.Store.Users.Single()})
        services.AddSingleton(Of ITiersLoader, FailingOnceLoader)()
        ' The control gets its loader from the static Services provider, which is set here to the
        ' failing loader. The first assignment lets the exception out; an explicit LoadTiers
        ' afterwards succeeds.
        GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl.Services = services.BuildServiceProvider()
        Dim ctl = Host(New TiersSelector())
        Assert.Throws(Of InvalidOperationException)(Sub() ctl.NumeroTiers = New IdentifiantTiers("67000001", TypeTiersEnum.Cheptel))
        ctl.LoadTiers()
        Assert.Equal("GAEC du Moulin", ctl.Tiers.Denomination)
    End Sub

End Class

''' <summary>
''' These tests cover the selector that also shows the tiers' details and reports the search result
''' through its own events.
''' </summary>
Public Class ExtendedTiersSelectorTests

    <Fact>
    Public Sub TheDesignerKeepsAutoLoadTiersSetToTrue()
        SignIn()
        Dim ctl As New ExtendedTiersSelector With {.AutoLoadTiers = True}
        ' ShouldSerializeValue returning True means the designer writes AutoLoadTiers = True into
        ' the form's code rather than treating it as a default to omit.
        Assert.True(ComponentModel.TypeDescriptor.GetProperties(ctl)(NameOf(ctl.AutoLoadTiers)).ShouldSerializeValue(ctl))
    End Sub

    <Fact>
    Public Sub SetNumTiersShowsTheTiersAndRaisesRechercheTrouve()
        SignIn()
        Dim ctl = Host(New ExtendedTiersSelector())
        Dim found As Boolean
        AddHandler ctl.RechercheTrouve, Sub() found = True
        ctl.SetNumTiers(New IdentifiantTiers("67000001", TypeTiersEnum.Cheptel), True)
        Assert.True(found)
        ' These values come from NewTiers: category "Lait", phone "0388000001", and the bovine
        ' flag set only for 67000001.
        Assert.Equal("Lait", Find(Of Label)(ctl, "lblCategorie").Text)
        Assert.Equal("0388000001", Find(Of Label)(ctl, "lblTelephone1").Text)
        Assert.True(Find(Of CheckBox)(ctl, "ckBovins").Checked)
        Assert.False(Find(Of CheckBox)(ctl, "ckOvins").Checked)
    End Sub

    <Fact>
    Public Sub UnknownNumberAfterAFoundOneRaisesRechercheNonTrouveAfterTheMessageAndEmptiesThePanel()
        SignIn()
        Dim ctl = Host(New ExtendedTiersSelector())
        ctl.SetNumTiers(New IdentifiantTiers("67000001", TypeTiersEnum.Cheptel), True)
        Dim notFound As Boolean
        AddHandler ctl.RechercheNonTrouve, Sub() notFound = True
        ' The catcher is armed before the call because the message box blocks inside SetNumTiers.
        ' The handler is added after the first, successful search, so only the failed one counts.
        Dim message = CloseNextModal()
        ctl.SetNumTiers(New IdentifiantTiers("67999999", TypeTiersEnum.Cheptel), True)
        Assert.True(notFound)
        Assert.Contains("Tiers inconnu", message())
        Assert.Null(ctl.Tiers)
        Assert.All({"lblCoordonnees", "lblTelephone1", "lblTypeTiers", "lblCategorie", "lblCodeOctagri"}, Sub(name) Assert.Equal("", Find(Of Control)(ctl, name).Text))
        Assert.False(Find(Of CheckBox)(ctl, "ckBovins").Checked)
    End Sub

End Class

''' <summary>
''' These tests check which organisations each load mode lists, using the four organisations and the
''' user's three allowed ones stored by SignIn.
''' </summary>
Public Class OrganismeSelectorTests

    ''' <summary>
    ''' Four organisations are stored, and the signed-in user is allowed three of them; with no mode
    ''' defined, nothing is listed.
    ''' </summary>
    <Theory>
    <InlineData(CtlOrganismeLoadMode.ToutOrganisme, 4)>
    <InlineData(CtlOrganismeLoadMode.ToutOrganismeSaufExterne, 3)>
    <InlineData(CtlOrganismeLoadMode.UtiliserContexteSecurite, 3)>
    <InlineData(CtlOrganismeLoadMode.NonDefini, 0)>
    Public Sub EachLoadModeListsItsOrganisations(mode As CtlOrganismeLoadMode, count As Integer)
        SignIn()
        Dim ctl = Host(New OrganismeSelector() With {.LoadMode = mode})
        Assert.Equal(count, Find(Of GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox)(ctl, "cmbOrganisme").Count)
    End Sub

    <Fact>
    Public Sub SelonComptabiliteListsTheOrganisationsOfThatAccounting()
        SignIn()
        Dim ctl = Host(New OrganismeSelector() With {.LoadMode = CtlOrganismeLoadMode.SelonComptabilite})
        ' Store.Comptabilites(1) is "CPTAL", which holds GDSAL and ALSVO, hence a count of 2.
        ctl.Comptabilite = InMemoryDatabase.Store.Comptabilites(1)
        ctl.Organisme = AlsVo
        Assert.Equal("ALSVO", ctl.Organisme.IdOrganisme)
        Assert.Equal(2, Find(Of GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox)(ctl, "cmbOrganisme").Count)
    End Sub

    <Fact>
    Public Sub PreselectsTheUsersOrganisationAndRaisesOncePerChange()
        SignIn()
        Dim ctl = Host(New OrganismeSelector() With {.LoadMode = CtlOrganismeLoadMode.UtiliserContexteSecurite})
        Assert.Equal("GDS67", ctl.Organisme.IdOrganisme)
        Dim changes As Integer
        AddHandler ctl.OrganismeChanged, Sub() changes += 1
        ' Assigning the same organisation twice raises the change event only once.
        ctl.Organisme = GdsAl
        ctl.Organisme = GdsAl
        Assert.Equal(1, changes)
        Assert.Equal("GDSAL", ctl.Organisme.IdOrganisme)
    End Sub

End Class

''' <summary>
''' These tests cover the department combo, filled with departments, with regions, or from a zone or
''' an organisation.
''' </summary>
Public Class DepartementSelectorTests

    Private Shared Function Combo(ctl As DepartementSelector) As GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox
        Return Find(Of GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox)(ctl, "cmbDepartement")
    End Function

    <Fact>
    Public Sub InitializeDepartementsListsAllFranceThenTheDepartements()
        Dim ctl = Host(New DepartementSelector())
        ctl.InitializeDepartements()
        ' The list holds 100 entries, with "all France" first. Assigning a region while
        ' departments are listed leaves the selection unchanged.
        Assert.Equal(100, Combo(ctl).Count)
        ctl.SelectFirstItem()
        Assert.Equal(Departement.AllFrance, ctl.Departement)
        ctl.Departement = Departement.BasRhin
        Assert.Equal("67 - Bas-Rhin", ctl.LibelleDepartement)
        ctl.Departement = Departement.Alsace
        Assert.Equal(Departement.BasRhin, ctl.Departement)
    End Sub

    <Fact>
    Public Sub InitializeRegionsListsAllRegionsThenTheRegions()
        Dim ctl = Host(New DepartementSelector())
        ctl.InitializeRegions()
        ' The list holds 20 entries, and here the region Alsace can be selected with its plain
        ' label.
        Assert.Equal(20, Combo(ctl).Count)
        ctl.Departement = Departement.Alsace
        Assert.Equal("Alsace", ctl.LibelleDepartement)
    End Sub

    <Fact>
    Public Sub InitializeFromZoneSelectsTheZoneAndRejectsAnUnknownOne()
        Dim ctl = Host(New DepartementSelector())
        ctl.InitializeFromZone(Departement.Alsace)
        ' The zone Alsace yields 3 entries and is itself selected. Departement.Paris is refused
        ' with ArgumentException.
        Assert.Equal(3, Combo(ctl).Count)
        Assert.Equal(Departement.Alsace, ctl.Departement)
        Assert.Throws(Of ArgumentException)(Sub() ctl.InitializeFromZone(Departement.Paris))
    End Sub

    <Fact>
    Public Sub InitializeFromOrganismeSelectsItsDepartementAndRaisesOnce()
        Dim ctl = Host(New DepartementSelector())
        Dim changes As Integer
        AddHandler ctl.DepartementChanged, Sub() changes += 1
        ' EDE67 selects Bas-Rhin. An unknown organisation resets the value to NonDefini, and each
        ' of the two calls raises the event exactly once.
        ctl.InitializeFromOrganisme(Ede67)
        Assert.Equal(Departement.BasRhin, ctl.Departement)
        Assert.Equal(1, changes)
        ctl.InitializeFromOrganisme(New Organisme("XXXXX", "", "", "", False))
        Assert.Equal(Departement.NonDefini, ctl.Departement)
        Assert.Equal(2, changes)
    End Sub

End Class

Public Class TiersDetenteurSelectorTests

    <Fact>
    Public Sub ListsTheHoldersRecordsNewestFirstAndSelectsTheActiveOne()
        SignIn()
        ' Holder 67000003's three periods are listed newest first, with dates as dd/MM/yyyy and
        ' "depuis" for the period with no end. The open-ended record is selected at first.
        Dim ctl = Host(New TiersDetenteurSelector() With {.DisplayMode = CtlDetenteurDisplayMode.NomDate})
        ctl.BaseTiers = New TiersLoader().LoadTiers(New IdentifiantTiers("67000003", TypeTiersEnum.Cheptel))
        Dim shown = Find(Of Control)(ctl, "cmbDetenteur").Controls.OfType(Of ComboBox)().Single().Items.Cast(Of Object)().Select(Function(i) i.ToString())
        Assert.Equal({"EARL Weber depuis le 01/01/2020", "GAEC Weber du 01/01/2013 au 31/12/2019", "Jean Weber du 01/01/2005 au 31/12/2012"}, shown)
        Assert.Equal("EARL Weber", ctl.SelectedTiers.Denomination)
        ' 2015-06-01 falls in period B (2013–2019). A date before every period falls back to the
        ' newest record.
        ctl.SelectDetenteurActif(New DateOnly(2015, 6, 1))
        Assert.Equal("GAEC Weber", ctl.SelectedTiers.Denomination)
        ctl.SelectDetenteurActif(New DateOnly(2000, 1, 1))
        Assert.Equal("EARL Weber", ctl.SelectedTiers.Denomination)
    End Sub

End Class

Public Class IconSetTests

    <Fact>
    Public Sub BuildsWithItsElevenImages()
        ' The icon set is expected to build with eleven entries, none of them Nothing.
        Dim icons As New LordarenDatagridViewIconSet()
        Assert.Equal(11, icons.Count)
        Assert.All(icons.Values, Sub(image) Assert.NotNull(image))
    End Sub

End Class
