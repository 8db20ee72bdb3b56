' Records replies to a mailing. The user picks a year and an organisation, which fill the list of
' editions. Choosing a courrier then loads its mailing into a checkbox grid through a worker
' resolved by Domaine. Every data operation goes through that worker, while the form binds the
' results to dBind_Courrier and dBind_Reponses and calls CompteElements after each change. The
' validate, re-edit and search buttons wrap their worker call between ConnectBaseFormEvents and
' DisconnectBaseFormEvents on the worker's Publipostage.
#Region " Imports "

Imports GallaTor.Objets
Imports GallaTor.Objets.References
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports Lordaren.Core.UI
Imports Microsoft.Extensions.DependencyInjection

#End Region

Namespace Forms.Editions
''' <summary>
''' Ecran pour enregistrer le retour en ManPost.
''' </summary>
''' <remarks></remarks>
Partial Public NotInheritable Class EnregistreReponses
	Inherits BaseForm

#Region " Constructeurs "

	Public Sub New(services As IServiceProvider)
		MyBase.New(services)
		InitializeComponent()
		' Btn_Reedition has no Handles clause, so this is its only subscription.
		AddHandler Btn_Reedition.Click, AddressOf Btn_Reedition_Click
	End Sub
	
#End Region

#Region " Initialisation "

	Private Sub For_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

		' Everything below needs services, so it is skipped when the form is hosted in the
		' designer. The worker is resolved first because LoadEditions, and any CurrentChanged it
		' raises, call it. GetRequiredKeyedService throws when no worker is registered under
		' Domaine, so Domaine must be set before Load.
		If (Not Me.IsDesignerHosted) Then

			' Obtention du uiWorker correct via Domaine
			Me.UIWorker = Services.GetRequiredKeyedService(Of IEnregistreReponsesUIWorker)(Domaine)

			' Annees
			Me.ctlAnnee.FillAnnees(2000)

			' Editions
			Me.LoadEditions()

			' The department choices follow the selected organisation and are refreshed again when
			' the organisation changes.
			Me.ctlDepartement.InitializeFromOrganisme(CtlOrganisme_Organisme.Organisme)

		End If

	End Sub

#End Region

#Region " Proprietes "

	''' <summary>
	''' Domaine de l'application.
	''' </summary>
	''' <remarks></remarks>
	Public Property Domaine As LordarenDomainEnum

	Public Property TitreFenetre() As String
		Get
			Return Me.Text
		End Get
		Set(ByVal value As String)
			Me.Text = value
		End Set
	End Property

#End Region

#Region " Proprietes partagées "

	''' <summary>
	''' Objet de travail.
	''' </summary>
	''' <remarks></remarks>
	Private Property UIWorker() As IEnregistreReponsesUIWorker

#End Region

#Region " Methodes boutons "

	Private Sub Btn_Fermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Fermer.Click
		Me.Close()
	End Sub

	Private Sub Btn_Validation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Validation.Click
		' The events are disconnected in Finally, so the form does not stay subscribed if
		' EnregistreReponse throws. In that case CompteElements is skipped.
		ConnectBaseFormEvents(UIWorker.Publipostage)
		Try
			UIWorker.EnregistreReponse("OK")
		Finally
			DisconnectBaseFormEvents(UIWorker.Publipostage)
		End Try
		CompteElements()
	End Sub

	Private Sub Btn_Reedition_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Réédite les courriers sélectionnés ; rien sans courrier chargé, ni pour un modèle sans réédition.
		If UIWorker.Publipostage Is Nothing OrElse Not UIWorker.Publipostage.Modele.HasReedition Then Exit Sub
		' This uses the same connect and disconnect pattern as validation, here around printing.
		ConnectBaseFormEvents(UIWorker.Publipostage)
		Try
			UIWorker.Publipostage.Print()
		Finally
			DisconnectBaseFormEvents(UIWorker.Publipostage)
		End Try
		CompteElements()
	End Sub

	Private Sub Btn_Rechercher_Click(sender As Object, e As EventArgs) Handles Btn_Rechercher.Click
		ConnectBaseFormEvents(UIWorker.Publipostage)
		Try
			' Searches within the selected department, then rebinds the grid to the worker's
			' refreshed items.
			UIWorker.RechercheNonReponse(ctlDepartement.Departement)
			dBind_Reponses.DataSource = UIWorker.Items
		Finally
			DisconnectBaseFormEvents(UIWorker.Publipostage)
		End Try
		CompteElements()
	End Sub

	Private Sub Grid_Eleveur_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grid_Eleveur.CurrentCellDirtyStateChanged
		' A checkbox edit stays pending until the cell leaves edit mode. Committing it at once
		' pushes the tick to the bound item, so the count and the row display reflect it
		' immediately. Other cell types commit normally.
		If (TypeOf CType(sender, GallaTor.Winforms.KryptonToolkit.Controls.DataGridView).CurrentCell Is DataGridViewCheckBoxCell) Then
			Grid_Eleveur.CommitEdit(DataGridViewDataErrorContexts.Commit)
			CompteElements()
			dBind_Reponses.ResetCurrentItem()
		End If
	End Sub

#End Region

#Region " Methode combo "

	Private Sub LoadEditions()

		' Both a year and an organisation are required. If either is missing, the current edition
		' list is left unchanged.
		If (Not (Me.ctlAnnee.Annee Is Nothing Or Me.CtlOrganisme_Organisme.Organisme Is Nothing)) Then
			' Binding a new source can move the current item of dBind_Courrier and raise
			' CurrentChanged, which reloads the mailing.
			Me.dBind_Courrier.DataSource = Me.UIWorker.LoadEditions(Me.ctlAnnee.Annee.ToOldAnnee(), Me.CtlOrganisme_Organisme.Organisme)
			Me.CompteElements()
			Me.Combo_Document.Refresh()
		End If

	End Sub

	Private Sub ReloadCourrier()

		' Without a year nothing is reloaded and the grid keeps its content.
		If Not Me.ctlAnnee.Annee Is Nothing Then
			' When no courrier is selected, the grid and the worker's mailing are both cleared.
			If Me.dBind_Courrier.Current Is Nothing Then
				Me.dBind_Reponses.DataSource = Nothing
				Me.UIWorker.ResetPublipostage()
			Else
				Dim mdlEdit As GallaTor.Objets.Editions.BaseModeleEdition = CType(Me.dBind_Courrier.Current, GallaTor.Objets.Editions.BaseModeleEdition)
				Me.UIWorker.LoadPublipostage(mdlEdit, Me.ctlAnnee.Annee.ToOldAnnee())
				' The columns come from the designer, so auto-generation is turned off before the
				' items are bound.
				Me.Grid_Eleveur.AutoGenerateColumns = False
				Me.dBind_Reponses.DataSource = Me.UIWorker.Items()
			End If
			Me.CompteElements()
		End If

	End Sub

	Private Sub dBind_Courrier_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dBind_Courrier.CurrentChanged
		ReloadCourrier()
	End Sub

#End Region

#Region " Multi-selection "

	''' <summary>
	''' The selection is changed on the worker's items and the count is then refreshed.
	''' </summary>
	Private Sub MultiSel_Liste_SelectAll(sender As Object, e As EventArgs) Handles MultiSel_Liste.SelectAll
		Me.UIWorker.SelectAll()
		Me.CompteElements()
	End Sub

	Private Sub MultiSel_Liste_SelectNone(sender As Object, e As EventArgs) Handles MultiSel_Liste.SelectNone
		Me.UIWorker.SelectNone()
		Me.CompteElements()
	End Sub

#End Region

#Region " Events CtlSelect "

	Private Sub CtlOrganisme_Organisme_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles CtlOrganisme_Organisme.OrganismeChanged
		Me.LoadEditions()
		Me.ctlDepartement.InitializeFromOrganisme(CtlOrganisme_Organisme.Organisme)
	End Sub

	''' <summary>
	''' A new year rebuilds the edition list, whereas a department change only reloads the current
	''' courrier.
	''' </summary>
	Private Sub ctlAnnee_AnneeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctlAnnee.AnneeChanged
		Me.LoadEditions()
	End Sub

	Private Sub ctlDepartement_DepartementChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctlDepartement.DepartementChanged
		Me.ReloadCourrier()
	End Sub

#End Region

End Class
End Namespace
