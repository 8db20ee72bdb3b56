Imports GallaTor.Objets.References
Imports InMemoryDatabase
Imports Lordaren.Authentication.Entities
Imports Lordaren.InterServices.Objets
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Fills the store in code and hosts controls as the example does.</summary>
Friend Module Fixture

    ''' <summary>
    ''' The four organisations used by every test. GDS67 and EDE67 share accounting "CPT67", and
    ''' GDSAL and ALSVO share "CPTAL"; the accounting-based selector test counts two organisations
    ''' for that reason. ALSVO is the only one built with True as its last argument.
    ''' </summary>
    Friend ReadOnly Gds67 As New Organisme("GDS67", "GDS 67", "GDS du Bas-Rhin", "CPT67", False)
    Friend ReadOnly Ede67 As New Organisme("EDE67", "EDE 67", "EDE du Bas-Rhin", "CPT67", False)
    Friend ReadOnly GdsAl As New Organisme("GDSAL", "GDS Alsace", "GDS d'Alsace", "CPTAL", False)
    Friend ReadOnly AlsVo As New Organisme("ALSVO", "Alsace Vet", "Laboratoire Alsace", "CPTAL", True)

    ''' <summary>Resets the store and signs in a user whose organisation is GDS67.</summary>
    Friend Function SignIn(Optional defaultType As TypeTiersEnum = TypeTiersEnum.Cheptel) As IServiceProvider
        ' Store is shared static state, so it is emptied before each sign-in. Together with the
        ' assembly attribute that turns off parallel tests, this keeps one test's rows out of
        ' another test.
        Store.Clear()
        Store.Comptabilites.AddRange({New Comptabilite("CPT67", "Bas-Rhin"), New Comptabilite("CPTAL", "Alsace")})
        Store.Organismes.AddRange({Gds67, Ede67, GdsAl, AlsVo})
        ' Holder 67000003 has three periods, A, B and C, with back-to-back dates (2005–2012,
        ' 2013–2019, then 2020 with no end). The holder selector test depends on this order and on
        ' the open-ended last period.
        Store.Tiers.Add(NewTiers(TypeTiersEnum.Cheptel, "67000001", "", "GAEC du Moulin", "2010-01-01", "", True))
        Store.Tiers.Add(NewTiers(TypeTiersEnum.Detenteur, "67000003", "A", "Jean Weber", "2005-01-01", "2012-12-31", False))
        Store.Tiers.Add(NewTiers(TypeTiersEnum.Detenteur, "67000003", "B", "GAEC Weber", "2013-01-01", "2019-12-31", False))
        Store.Tiers.Add(NewTiers(TypeTiersEnum.Detenteur, "67000003", "C", "EARL Weber", "2020-01-01", "", False))
        ' The user's default type sets the tiers type a selector starts with. The user is allowed
        ' three of the four organisations; ALSVO is left out, and the security-context load mode
        ' expects a count of 3.
        Dim user As New User("jmartin", defaultType, "GDS67", {"GDS67", "EDE67", "GDSAL"})
        Store.Users.Add(user)
        Return Example.Program.CreateServices(user)
    End Function

    ''' <summary>
    ''' Every tiers gets the same commune, phone, category and Octagri code; only the bovine flag
    ''' varies. The extended selector test reads "Lait", "0388000001" and that flag back from the
    ''' panel.
    ''' </summary>
    Friend Function NewTiers(type As TypeTiersEnum, numero As String, periode As String, nom As String, debut As String, fin As String, bovins As Boolean) As Tiers
        Return New Tiers(New IdentifiantTiers(numero, type, periode), nom) With {
            .Commune = "Saverne", .Departement = Departement.BasRhin, .Telephone1 = "0388000001",
            .CategorieCheptelBovin = "Lait", .CodeOctagri = "E000000124",
            .DateDebutActivite = ToDate(debut), .DateFinActivite = ToDate(fin),
            .InfoCheptel = New CheptelInfo With {.EstActifBovins = bovins}}
    End Function

    Friend Function ToDate(text As String) As DateOnly
        ' An empty text gives the default DateOnly (0001-01-01), which stands for "no end date".
        ' Other texts are parsed with the invariant culture, so "2013-01-01" reads the same on any
        ' machine.
        If text = "" Then Return Nothing
        Return DateOnly.FromDateTime(Date.Parse(text, Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>Shows the control on a form, as a host window would.</summary>
    Friend Function Host(Of T As Control)(ctl As T) As T
        ' The control is placed on a shown form so that FindForm and ValidateChildren work on it.
        ' DoEvents lets pending load and layout messages run before the test reads the control.
        Dim frm As New Form With {.ShowInTaskbar = False}
        frm.Controls.Add(ctl)
        frm.Show()
        System.Windows.Forms.Application.DoEvents()
        Return ctl
    End Function

    Friend Function Find(Of T As Control)(root As Control, name As String) As T
        ' The search covers all descendants. Single throws if the name is missing or appears
        ' twice, and DirectCast throws if the control is not of type T.
        Return DirectCast(root.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Answers the next modal window (a message box) by closing it, and returns its text.</summary>
    Friend Function CloseNextModal() As Func(Of String)
        ' seen is shared by the tick handler and the returned function, so the caller reads it
        ' after the call that opened the modal returns.
        Dim seen As String = Nothing
        ' Forms that are already open are recorded so that only a newly opened modal form is
        ' picked.
        Dim known = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
        ' A Windows Forms timer ticks through the message loop, so it still fires while a modal
        ' window runs its own loop.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim modal = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not known.Contains(f) AndAlso f.Modal)
                If modal Is Nothing Then Exit Sub
                timer.Stop()
                ' The text joins the caption with the Text of the window's direct child controls,
                ' so callers should test with Contains rather than equality.
                seen = String.Join(" ", modal.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & modal.Text
                modal.Close()
            End Sub
        timer.Start()
        ' The function returns Nothing until a modal window has been found and closed.
        Return Function() seen
    End Function

End Module
