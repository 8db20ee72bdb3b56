' Lets the user pick a year and an organism, loads the matching edition models into a combo box,
' and builds a mailing for the chosen model, whose tiers are listed in a grid. The user then adds
' or removes tiers, ticks or unticks them, and prints. The keyed UI worker holds the mailing and
' its items, and the form only forwards actions to it. Every worker call that touches the mailing
' is wrapped in connecting and disconnecting the base form events. Each action ends with
' CompteElements, whose override recomputes the status text and which buttons are enabled.
Imports Lordaren.Winforms.Forms
Imports Lordaren.SharedObjects
Imports GallaTor.UI.Core
Imports GallaTor.Objets.Editions
Imports Lordaren.Core.UI
Imports GallaTor.Winforms.UI
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Editions
Public NotInheritable Class EditionPonctuelle
  Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm


#Region "Constructeur"
  Public Sub New(ByVal services As IServiceProvider)
    MyBase.New(services)
    Me.InitializeComponent()
  End Sub
#End Region

#Region "Code - Evènements Form"
  Private Sub For_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles MyBase.Activated

    Me.ctlTiers.Focus()

  End Sub

  Private Sub For_Load(ByVal sender As Object, ByVal e As EventArgs) _
  Handles MyBase.Load

    '-- Ne charge pas durant l'édition avec Visual Studio.
    If Me.IsDesignerHosted = True Then Exit Sub

    ' GetRequiredKeyedService throws if nothing is registered under this key. Every handler
    ' dereferences UIWorker, so it has to be set before LoadEditions runs below.
    Me.UIWorker = Me.Services.GetRequiredKeyedService(Of IEditionPonctuelleUIWorker)(LordarenDomainEnum.Edition)

    ' The list ends at the year after the current one. AnneeDepart is read here, so callers must
    ' set it before the form loads.
    Me.ctlAnnee.FillAnnees(Me.AnneeDepart, Date.Now.Year + 1)

    Me.LoadEditions()

    With Me.ctlTiers
      .SelectTypeTiers(Me.UIWorker.TypeTiersDefaut)     'Déclenche un chargement de tiers.
      .AllowedTiers = Me.UIWorker.AllowedTiers
      .NumTiersEnabled = Me.UIWorker.NumTiersEnabled
    End With

  End Sub

  Public Property AnneeDepart As Integer

  Public Property TitreFenetre As String
    Get
      Return Me.Text
    End Get
    Set(ByVal value As String)
      Me.Text = value
    End Set
  End Property

  Private Property UIWorker As IEditionPonctuelleUIWorker

#End Region

#Region "Code - Boutons"
  Private Sub Btn_Ajouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ajouter.Click

    ' The Finally block detaches the events even when Ajouter throws, so handlers are not attached
    ' twice on the next click.
    Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)

    Try
      ' LoadTiers fills ctlTiers.Tiers, which is then handed to the worker.
      Me.ctlTiers.LoadTiers()
      Me.UIWorker.Ajouter(Me.ctlTiers.Tiers)
    Finally
      Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
    End Try
    ' This sits after the Try block, so the counts are refreshed only when the add did not throw.
    Me.CompteElements()

    Me.ctlTiers.Focus()

  End Sub

  Private Sub Btn_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles Btn_Supprimer.Click

    Dim Item As Lordaren.InterServices.Objets.Tiers
    ' TryCast yields Nothing when the grid is empty or the current row is not a Tiers, and the
    ' click then does nothing.
    Item = TryCast(Me.dBind_Elements.Current, Lordaren.InterServices.Objets.Tiers)

    If Item IsNot Nothing Then

      Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)
      Try
        Me.UIWorker.Supprimer(Item)
      Finally
        Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
      End Try

      Me.ctlTiers.Reset()
      Me.CompteElements()

    End If

  End Sub

  Private Sub Btn_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Print.Click

    Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)
    Try
      ' The checkbox state is copied onto the mailing just before printing, including when the
      ' checkbox is hidden.
      Me.UIWorker.Publipostage.AvecSuiviReponse = Me.Ck_SuiviReponse.Checked
      Me.UIWorker.Publipostage.Print()
    Finally
      Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
    End Try

  End Sub

  Private Sub Btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Fermer.Click
    Me.Close()
  End Sub
#End Region

#Region "Code - Evènements Controles"
  Private Sub Grid_Eleveur_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles Grid_Eleveur.CurrentCellDirtyStateChanged

    ' A DataGridView keeps a checkbox cell dirty until it loses focus. Committing at once makes
    ' the selection counts follow each tick immediately.
    If TypeOf DirectCast(sender, GallaTor.Winforms.KryptonToolkit.Controls.DataGridView).CurrentCell Is DataGridViewCheckBoxCell Then

      Me.Grid_Eleveur.CommitEdit(DataGridViewDataErrorContexts.Commit)

      Me.CompteElements()
      Me.dBind_Elements.ResetCurrentItem()

    End If

  End Sub

  Private Sub CtlTiers_Tiers_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles ctlTiers.Changed

    Me.CheckBtnAjout()

  End Sub

  ''' <summary>
  ''' This override runs on every CompteElements call. With no editions loaded, the document combo
  ''' and the tiers control are disabled and the tiers control is cleared.
  ''' </summary>
  Protected Overrides Sub OnCompteElements(ByVal e As EventArgs)
    MyBase.OnCompteElements(e)
    'Courrier et tiers
    Me.Combo_Document.Enabled = Me.dBind_Courrier.Count > 0
    Me.ctlTiers.Enabled = Me.dBind_Courrier.Count > 0

    If Me.dBind_Courrier.Count = 0 Then Me.ctlTiers.Reset()
    Me.CheckBtnAjout()

    'Multisélect
    Me.MultiSel_Liste.LinkedElementsCount = Me.dBind_Elements.Count

    ' With no mailing loaded, the status shows zero counts and printing and removal are disabled.
    If Me.UIWorker.Publipostage Is Nothing Then

      Me.StatusSetInfo(FormIcons.Information, "Nb éléments : {0}  -  Nb éléments sélect. : {1}", 0, 0)

      Me.Btn_Print.Enabled = False
      Me.Btn_Supprimer.Enabled = False
      Me.Ck_SuiviReponse.Visible = False

    Else

      ' While printing, the status text and the Print button are left as they were. Example: 5
      ' tiers with 0 ticked shows "5 / 0", disables Print and keeps Supprimer enabled.
      If Me.UIWorker.Publipostage.IsPrinting = False Then
        Me.StatusSetInfo(FormIcons.Information, "Nb éléments : {0}  -  Nb éléments sélect. : {1}", Me.UIWorker.Publipostage.NombreTotal, Me.UIWorker.Publipostage.NombreTotalSelectionne)

        Me.Btn_Print.Enabled = Me.UIWorker.Publipostage.NombreTotalSelectionne > 0
        Me.Ck_SuiviReponse.Enabled = False

      End If

      Me.Btn_Supprimer.Enabled = Me.UIWorker.Publipostage.NombreTotal > 0
      Me.Ck_SuiviReponse.Enabled = Not Me.UIWorker.Publipostage.IsPrinting

    End If

  End Sub

#End Region

#Region "Code - Méthodes"
  Private Sub LoadEditions()

    ' Without a year or an organism this exits silently and keeps the previous list of editions.
    If Me.ctlAnnee.Annee Is Nothing Then Exit Sub
    If Me.ctlOrganisme.Organisme Is Nothing Then Exit Sub

    ' Replacing the DataSource changes the current edition, which raises CurrentChanged and so
    ' loads the mailing for it.
    Me.dBind_Courrier.DataSource = Me.UIWorker.LoadEditions(
      GallaTor.Objets.References.AnneeExtensions.ToOldAnnee(Me.ctlAnnee.Annee),
      Me.ctlOrganisme.Organisme)
    Me.CompteElements()

    Me.Combo_Document.Refresh()

    'Sélectionne le champ NumCheptel lors du chargement de la fenêtre 
    'pour éviter le focus au module d'aide en ligne
    If Me.ctlTiers.Enabled = True Then
      Me.ctlTiers.Focus()
    End If

  End Sub

  Private Sub CheckBtnAjout()
    ' AndAlso stops IsValid from being read on a Nothing number. Adding needs at least one edition
    ' and a valid tiers number.
    Me.Btn_Ajouter.Enabled = ((dBind_Courrier.Count <> 0) AndAlso (ctlTiers.NumeroTiers IsNot Nothing AndAlso ctlTiers.NumeroTiers.IsValid))
  End Sub

#End Region

#Region "Code - Evènements Binding"
  Private Sub dBind_Courrier_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dBind_Courrier.CurrentChanged

    'On ne doit pas recevoir les modifications de la collection Items
    Me.dBind_Elements.DataSource = GetType(ITiersInformation)

    ' With no current edition, the mailing is reset and the checkbox is hidden and unticked.
    If Me.dBind_Courrier.Current Is Nothing Then

      Me.Ck_SuiviReponse.Visible = False
      Me.Ck_SuiviReponse.Checked = False

      Me.UIWorker.ResetPublipostage()

    Else

      Dim Current As BaseModeleEdition
      Current = DirectCast(Me.dBind_Courrier.Current, BaseModeleEdition)

      'Chargement du publipostage
      Me.UIWorker.LoadPublipostage(Current, GallaTor.Objets.References.AnneeExtensions.ToOldAnnee(Me.ctlAnnee.Annee))

      ' If tracking is on and the choice is allowed, the checkbox is shown and ticked per
      ' ShowSuiviReponse. If tracking is on without a choice, it is hidden but still ticked per
      ' ShowSuiviReponse, so Print copies that value. If tracking is off, it is hidden and
      ' unticked.
      If Me.UIWorker.Publipostage.AvecSuiviReponse = True Then

        If Me.UIWorker.Publipostage.AutoriseChoixSuivi = True Then

          Me.Ck_SuiviReponse.Visible = Me.UIWorker.ShowSuiviReponse
          Me.Ck_SuiviReponse.Checked = Me.UIWorker.ShowSuiviReponse

        Else

          Me.Ck_SuiviReponse.Visible = False
          Me.Ck_SuiviReponse.Checked = Me.UIWorker.ShowSuiviReponse

        End If

      Else
        Me.Ck_SuiviReponse.Visible = False
        Me.Ck_SuiviReponse.Checked = False
      End If

      ' Only the columns defined on the grid are shown when the items are bound.
      Me.Grid_Eleveur.AutoGenerateColumns = False
      Me.dBind_Elements.DataSource = Me.UIWorker.Items

    End If

    ' Runs on both branches, so buttons and status match the newly loaded or cleared mailing.
    Me.CompteElements()

  End Sub

#Region "Code - Evènements Multi Sélect"
  Private Sub MultiSel_Liste_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles MultiSel_Liste.SelectAll

    ' The worker changes the selection flags, and the recount then updates the status and the
    ' Print button.
    Me.UIWorker.SelectAll()
    Me.CompteElements()

  End Sub

  Private Sub MultiSel_Liste_SelectNone(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles MultiSel_Liste.SelectNone

    Me.UIWorker.SelectNone()
    Me.CompteElements()

  End Sub

#End Region

#End Region

#Region "Code - Evènements fiche"
  Private Sub ctlAnnee_AnneeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlAnnee.AnneeChanged
    ' Changing the year reloads the editions, which in turn reloads the mailing.
    Me.LoadEditions()
  End Sub

  Private Sub ctlOrganisme_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles ctlOrganisme.OrganismeChanged

    LoadEditions()

  End Sub

#End Region

End Class
End Namespace
