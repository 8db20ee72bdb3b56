' Base form for mass mailing editions. The user picks a year, an organisation, a department and
' optional breeding-type filters, and the worker returned by InitUIWorker supplies the edition
' models available for that year and organisation. Choosing a model loads a publipostage into the
' worker, whose total and selected counts drive the status text and which buttons are enabled, and
' the print button prints it. Year, organisation and breeding-type changes rebuild the model list,
' while document and department changes reload the publipostage. UIWorker is only assigned in
' Load, so the handlers that dereference it rely on Load having run first.
Imports Lordaren.Core.UI
Imports Lordaren.InterServices.Objets
Imports GallaTor.TimeDateHelpers
Imports GallaTor.UI.Core
Imports GallaTor.UI.Specialized
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.Objets.Editions
Imports GallaTor.Objets.References


Namespace Forms.Editions
Public MustInherit Class BaseEditionMasse
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

#Region " Propriétés et champs "

    ''' <summary>
    ''' First year offered by the year selector, which runs from here to the current year plus one;
    ''' it must be set before Load, because Load reads it only once.
    ''' </summary>
    Public Property AnneeDepart As Integer

    Public Property TitreFenetre As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Assigned once in Load from InitUIWorker and Nothing before then or when hosted in the
    ''' designer.
    ''' </summary>
    Protected Property UIWorker As IEditionMasseUIWorker

    Protected Property ElementsDataSource() As Object
        Get
            Return Me.dBind_Elements.DataSource
        End Get
        Set(value As Object)
            Me.dBind_Elements.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the numeric control whose KeyPress handler below rejects letters, punctuation,
    ''' symbols and spaces.
    ''' </summary>
    Protected ReadOnly Property NombreMaxRecherche() As Integer
        Get
            Return Me.txtNumMaxElev.Value
        End Get
    End Property

    Protected ReadOnly Property Departement() As Departement
        Get
            Return Me.ctlDepartement.Departement
        End Get
    End Property

    ''' <summary>
    ''' Recomputed on each read by converting the selector's current year with ToOldAnnee.
    ''' </summary>
    Protected ReadOnly Property Annee() As GallaTor.Objets.References.Annee
        Get
            Return Me.ctlAnnee.Annee.ToOldAnnee
        End Get
    End Property

    Protected ReadOnly Property Organisme() As Organisme
        Get
            Return Me.ctlOrganisme.Organisme
        End Get
    End Property

    ''' <summary>
    ''' The four breeding-type flags mirror their check boxes, and any change to one of them
    ''' rebuilds the edition list through ckElev_CheckedChanged.
    ''' </summary>
    Protected ReadOnly Property ElevHcp() As Boolean
        Get
            Return Me.ckElevHCP.Checked
        End Get
    End Property

    Protected ReadOnly Property ElevCpl() As Boolean
        Get
            Return Me.ckElevCPL.Checked
        End Get
    End Property

    Protected ReadOnly Property ElevCpv() As Boolean
        Get
            Return Me.ckElevCPV.Checked
        End Get
    End Property

    Protected ReadOnly Property ElevCplv() As Boolean
        Get
            Return Me.ckElevCPLV.Checked
        End Get
    End Property

#End Region

#Region " Constructeurs "

    ''' <summary>
    ''' Both constructors run InitializeComponent; only this one passes the service provider to the
    ''' base form.
    ''' </summary>
    Protected Sub New(services As IServiceProvider)
        MyBase.New(services)
        Me.InitializeComponent()
    End Sub

    Protected Sub New()
        Me.InitializeComponent()
    End Sub

#End Region

#Region " Override"
    ''' <summary>
    ''' Subclass hooks: InitUIWorker runs once in Load, FilterEditions may return Nothing to empty
    ''' the document list, and the two change hooks run before the edition list is rebuilt.
    ''' </summary>
    Protected MustOverride Function InitUIWorker() As IEditionMasseUIWorker
    Protected MustOverride Sub OnRechercherClick()
    Protected MustOverride Function FilterEditions(colEdit As IEnumerable(Of BaseModeleEdition)) As IEnumerable(Of BaseModeleEdition)
    Protected MustOverride Sub OnAnneeChanged()

    Protected MustOverride Sub OnOrganismeChanged()
#End Region

#Region " Form Events "

    Private Sub For_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not Me.IsDesignerHosted Then
            Me.txtNumMaxElev.Focus()
        End If
    End Sub

    Private Sub For_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Not Me.IsDesignerHosted Then

            Me.UIWorker = InitUIWorker()

            Me.ckSuiviReponse.Visible = Me.UIWorker.ShowSuiviReponse
            Me.ckSuiviReponse.Checked = Me.UIWorker.ShowSuiviReponse

            ' With the worker flag on, the panel is shown with all four types checked, and with it
            ' off, the panel is hidden and all four types are unchecked. A Checked value that
            ' actually changes raises CheckedChanged and so calls LoadEditions, which does nothing
            ' until a year and an organisation are selected.
            Me.Pan_ElevageTypeCheptel.Visible = Me.UIWorker.ShowTypeElevageBovinPanel
            Me.ckElevHCP.Checked = Me.UIWorker.ShowTypeElevageBovinPanel
            Me.ckElevCPL.Checked = Me.UIWorker.ShowTypeElevageBovinPanel
            Me.ckElevCPV.Checked = Me.UIWorker.ShowTypeElevageBovinPanel
            Me.ckElevCPLV.Checked = Me.UIWorker.ShowTypeElevageBovinPanel

            ' Years are filled from AnneeDepart through the current year plus one.
            Me.ctlAnnee.FillAnnees(GallaTor.Objets.References.Annee.GetAnnees(AnneeDepart, Date.Now.Year + 1).ToRenewedAnneeCollection)

            ' The organisation hook is called explicitly so that subclass state matches the
            ' initial organisation before the first model list is built.
            Me.OnOrganismeChanged()
            LoadEditions()
        End If

    End Sub

#End Region

#Region " Methods "

    Private Sub btnRechercher_Click(sender As Object, e As EventArgs) Handles btnRechercher.Click
        OnRechercherClick()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' Printing is skipped until a document has been chosen and its publipostage loaded.
        If Not Me.UIWorker.Publipostage Is Nothing Then

            Me.UIWorker.Publipostage.AvecSuiviReponse = Me.ckSuiviReponse.Checked
            ' Base form events stay connected only while printing; the Finally block disconnects
            ' them and restores the cursor even when Print throws.
            Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)
            Try
                Me.UIWorker.Publipostage.Print()
            Finally
                Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
                Me.CursorSetDefaut()
            End Try
        End If

    End Sub

    Private Sub btnFermer_Click(sender As Object, e As EventArgs) Handles btnFermer.Click
        Close()
    End Sub

    Private Sub Grid_Eleveur_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles Grid_Eleveur.CurrentCellDirtyStateChanged

        Dim grid As DataGridView = DirectCast(sender, DataGridView)

        ' A check box edit is committed at once rather than when the cell loses focus, so the
        ' selection counts and the bound row update on each click.
        If TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
            Me.Grid_Eleveur.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Me.CompteElements()
            Me.dBind_Elements.ResetCurrentItem()
        End If

    End Sub

    Private Sub txtNumMaxElev_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumMaxElev.KeyPress
        ' Digits and control keys such as backspace still pass through.
        If Char.IsLetter(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
            'Stop storing the keystroke
            e.Handled = True
        End If

    End Sub

#End Region

#Region " Control Events "

    ''' <summary>
    ''' Search and max count are first enabled whenever the document list has at least one entry,
    ''' then overridden by the publipostage state. With no publipostage, counts show 0/0 and print
    ''' and search are disabled. While printing, every action is disabled. Otherwise, with 40
    ''' elements and 0 selected, the status reads 40 and 0 and print stays disabled until something
    ''' is selected.
    ''' </summary>
    Protected Overrides Sub OnCompteElements(ByVal e As EventArgs)
        MyBase.OnCompteElements(e)

        If Not Me.IsDesignerHosted Then

            Me.txtNumMaxElev.TextEnabled = Me.cmbDocument.Count > 0
            Me.btnRechercher.Enabled = Me.cmbDocument.Count > 0
            Me.MultiSel_Liste.LinkedElementsCount = Me.dBind_Elements.Count

            If Me.UIWorker.Publipostage Is Nothing Then
                Me.StatusSetInfo(FormIcons.Information, "Nb éléments : {0}  -  Nb éléments sélect. : {1}", 0, 0)
                Me.btnPrint.Enabled = False
                Me.btnRechercher.Enabled = False
                Me.ckSuiviReponse.Visible = False
            Else
                If Not UIWorker.Publipostage.IsPrinting Then
                    Me.StatusSetInfo(FormIcons.Information, "Nb éléments : {0}  -  Nb éléments sélect. : {1}", Me.UIWorker.Publipostage.NombreTotal, Me.UIWorker.Publipostage.NombreTotalSelectionne)
                    Me.btnPrint.Enabled = Not (Me.UIWorker.Publipostage.NombreTotalSelectionne = 0)
                    Me.btnRechercher.Enabled = True
                    Me.ckSuiviReponse.Enabled = True
                Else
                    Me.btnPrint.Enabled = False
                    Me.btnRechercher.Enabled = False
                    Me.ckSuiviReponse.Enabled = False
                End If
            End If
        End If

    End Sub

    Protected Sub LoadEditions()

        ' Both a year and an organisation are required; otherwise the list is left untouched.
        If ctlAnnee.Annee IsNot Nothing AndAlso ctlOrganisme.Organisme IsNot Nothing Then
            Dim modeles As IEnumerable(Of BaseModeleEdition) = UIWorker.LoadEditions(ctlAnnee.Annee.ToOldAnnee, ctlOrganisme.Organisme)
            modeles = FilterEditions(modeles)

            If modeles Is Nothing Then
                Me.cmbDocument.Clear()
            Else
                ' Each combo item is keyed by the model code, shows the title and carries the
                ' model itself, which ReloadCourrier reads back through SelectedModel.
                Dim listeEdit As New IntegerComboItemCollection

                For Each edit As BaseModeleEdition In modeles
                    listeEdit.Add(edit.CodeModele, edit.Titre, edit)
                Next

                Me.cmbDocument.Initialize(listeEdit)
            End If

            CompteElements()
            Me.cmbDocument.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid and loads or resets the publipostage for the selected document and year.
    ''' </summary>
    Private Sub ReloadCourrier()

        If ctlAnnee.Annee IsNot Nothing Then
            Me.Grid_Eleveur.AutoGenerateColumns = False
            ' Assigning a type to the binding source gives an empty list with that type's schema,
            ' which clears the grid before a new publipostage is loaded.
            Me.dBind_Elements.DataSource = GetType(ITiersInformation)

            If Me.cmbDocument.SelectedModel Is Nothing Then
                Me.ckSuiviReponse.Visible = False
                Me.ckSuiviReponse.Checked = False
                UIWorker.ResetPublipostage()
            Else
                Dim model = DirectCast(Me.cmbDocument.SelectedModel, BaseModeleEdition)
                UIWorker.LoadPublipostage(model, ctlAnnee.Annee.ToOldAnnee)
                ' With reply tracking on and the choice allowed, the box is visible and checked
                ' according to the worker flag. With the choice not allowed, it is hidden but
                ' still checked according to that flag. Without reply tracking, it is hidden and
                ' unchecked, and the Checked value is copied into the publipostage at print time.
                If UIWorker.Publipostage.AvecSuiviReponse Then
                    If UIWorker.Publipostage.AutoriseChoixSuivi Then
                        Me.ckSuiviReponse.Visible = UIWorker.ShowSuiviReponse
                        Me.ckSuiviReponse.Checked = UIWorker.ShowSuiviReponse
                    Else
                        Me.ckSuiviReponse.Visible = False
                        Me.ckSuiviReponse.Checked = UIWorker.ShowSuiviReponse
                    End If
                Else
                    Me.ckSuiviReponse.Visible = False
                    Me.ckSuiviReponse.Checked = False
                End If
            End If

            CompteElements()
        End If

    End Sub


    Private Sub ckElev_CheckedChanged(sender As Object, e As EventArgs) Handles ckElevCPLV.CheckedChanged, ckElevCPV.CheckedChanged, ckElevHCP.CheckedChanged, ckElevCPL.CheckedChanged
        LoadEditions()
    End Sub

    Private Sub cmbDocument_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDocument.ValueChanged
        ReloadCourrier()
    End Sub

    ''' <summary>
    ''' Both select handlers assume a publipostage is loaded before the multi-select control raises
    ''' them.
    ''' </summary>
    Private Sub MultiSel_Liste_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiSel_Liste.SelectAll
        Me.UIWorker.Publipostage.SelectAll()
        CompteElements()
    End Sub

    Private Sub MultiSel_Liste_SelectNone(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiSel_Liste.SelectNone
        Me.UIWorker.Publipostage.SelectNone()
        CompteElements()
    End Sub


    ''' <summary>
    ''' The subclass hook runs first so that its state reflects the new year before the models are
    ''' reloaded.
    ''' </summary>
    Private Sub ctlAnnee_AnneeChanged(sender As Object, e As EventArgs) Handles ctlAnnee.AnneeChanged
        OnAnneeChanged()
        LoadEditions()

    End Sub

    Private Sub ctlOrganisme_Changed(sender As Object, e As EventArgs) Handles ctlOrganisme.OrganismeChanged
        OnOrganismeChanged()
        LoadEditions()
    End Sub

    Protected Sub UpdateDepartement(dept As Departement)
        ' An undefined department clears the selector instead of initialising it.
        If dept = Departement.NonDefini Then
            Me.ctlDepartement.Clear()
        Else
            Me.ctlDepartement.InitializeFromZone(dept)
        End If
    End Sub

    ''' <summary>
    ''' Empty by default; it runs just before the publipostage is reloaded for the new department.
    ''' </summary>
    Protected Overridable Sub OnDepartementChanged()

    End Sub

    ''' <summary>
    ''' A department change reloads only the publipostage, not the edition list.
    ''' </summary>
    Private Sub ctlDepartement_DepartementChanged(sender As Object, e As EventArgs) Handles ctlDepartement.DepartementChanged
        OnDepartementChanged()
        ReloadCourrier()
    End Sub


#End Region

End Class
End Namespace
