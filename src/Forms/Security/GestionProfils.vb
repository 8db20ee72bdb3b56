' Windows form that lists the security profiles of the application model read from the runtime
' settings, and opens dialogs to create a profile or to edit a selected profile's rights or users.
' Profiles are loaded into _Profils when FormLoaded fires and exposed through dBindProfils; the
' binding is emptied on Load and again before closing. Each dialog is built for one modal session,
' with its ProfilUpdated event hooked only while it is shown. MajProfil_ProfilUpdated then merges
' the result into the shared collection and refreshes counts and buttons through CompteElements.
Imports Lordaren.Progs.Objets.Security
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.Core
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports GallaTor.UI.Winform.Core
Imports Lordaren.Authentication.Entities
Imports GallaTor.Objets.Core
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Security
Public NotInheritable Class GestionProfils
	Inherits BaseForm

#Region "   Variables   "

	Private _Profils As ProfilCollection

	' L'application dont il faut voir les droits
	Private ReadOnly _Appl As Application

#End Region

#Region "   Constructeur   "

	Public Sub New(services As IServiceProvider)
		MyBase.New(services)
		' Cet appel est requis par le concepteur.
		InitializeComponent()

		Dim appsettings = Me.Services.GetRequiredService(Of GallaTor.Config.ApplicationRuntimeSettings)()

		' Add any initialization after the InitializeComponent() call.
		_Appl = appsettings.GetApplicationModel
		' When no application model is configured, the box shows a marker instead of failing, and
		' _Appl stays Nothing and is still passed to LoadProfils.
		txtNomApplication.Text = If(_Appl Is Nothing, "## ERROR ##", _Appl.Nom)

	End Sub
#End Region

#Region "   Gestionnaire d'�v�nements   "

	Private Sub For_FormLoaded(sender As Object, e As EventArgs) Handles Me.FormLoaded

		LoadProfils()

	End Sub

	Private Sub For_Load(sender As Object, e As EventArgs) Handles Me.Load

		' Starts the form with an empty Profil-typed source, so the count reads zero until
		' FormLoaded fills the list.
		ResetProfils()

	End Sub

	Private Sub Btn_Fermer_Click(sender As Object, e As EventArgs) Handles Btn_Fermer.Click

		' Drops the collection reference and empties the binding before the form closes.
		ResetProfils()
		Me.Close()

	End Sub

	Private Sub btnSuppr_Click(sender As Object, e As EventArgs) Handles btnSuppr.Click

	End Sub

	Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
		' The Using block disposes the dialog once ShowDialog returns. The handler is removed just
		' before that, so the disposed dialog holds no reference back to this form.
		Using frmDroit_Profil As New MajDroitsProfil(Me.Services)
			AddHandler frmDroit_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated

			frmDroit_Profil.InitNewProfil()
			frmDroit_Profil.ShowDialog(InitialFormPosition.CenterParent, Me)

			RemoveHandler frmDroit_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated
		End Using
	End Sub

	Private Sub btnModifDroit_Click(sender As Object, e As EventArgs) Handles btnModifDroit.Click

		ModifierDroits()

	End Sub

	Private Sub btnModifUsers_Click(sender As Object, e As EventArgs) Handles btnModifUsers.Click

		ModifierUsers()

	End Sub
	Private Sub dGrid_Profils_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dGrid_Profils.CellDoubleClick
		' The user count column opens the users dialog. Every other cell, header cells included,
		' opens the rights dialog for the current row.
		If e.ColumnIndex = col_NombreUtilisateurs.Index Then
			ModifierUsers()
		Else
			ModifierDroits()
		End If
	End Sub

#End Region

#Region "   Callback   "
	''' <summary>
	''' An Ajout is added only when its ObjectId is not already listed. An Update replaces the entry
	''' at its index only when found; for example, an Update whose guid is not loaded gives index -1
	''' and returns with no refresh. Suppress, Aucune and Unique change nothing but still refresh.
	''' </summary>
	Private Sub MajProfil_ProfilUpdated(sender As Object, e As ProfilUpdatedEventArgs)
		If _Profils IsNot Nothing AndAlso e.CurrentProfil IsNot Nothing Then
			Dim index As Integer = _Profils.FindObjectIndexByGuid(e.CurrentProfil.ObjectId)
			Select Case e.Action
				Case ActionRealiseSurObjet.Ajout
					If index = -1 Then
						_Profils.Add(e.CurrentProfil)
					Else
						Return
					End If
				Case ActionRealiseSurObjet.Update
					If index = -1 Then
						Return
					Else
						_Profils.Item(index) = e.CurrentProfil
					End If
				Case ActionRealiseSurObjet.Suppress
				Case ActionRealiseSurObjet.Aucune
				Case ActionRealiseSurObjet.Unique
			End Select
			dBindProfils.ResetCurrentItem()
			CompteElements()
		End If
	End Sub
#End Region

#Region "   M�thodes priv�es   "

	Private Sub ModifierDroits()
		Dim profilCourant As Profil
		' With no row selected, Current is Nothing and no dialog opens.
		profilCourant = dBindProfils.Current
		If profilCourant IsNot Nothing Then
			Using frmDroit_Profil As New MajDroitsProfil(Me.Services)
				AddHandler frmDroit_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated

				frmDroit_Profil.InitProfil(profilCourant)
				frmDroit_Profil.ShowDialog(InitialFormPosition.CenterParent, Me)

				RemoveHandler frmDroit_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated
			End Using
		End If
	End Sub

	Private Sub ModifierUsers()
		Dim profilCourant As Profil
		profilCourant = dBindProfils.Current
		If profilCourant IsNot Nothing Then
			Using frmUsers_Profil As New MajUsersProfil(Me.Services)
				AddHandler frmUsers_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated

				frmUsers_Profil.InitProfil(profilCourant)
				frmUsers_Profil.ShowDialog(InitialFormPosition.CenterParent, Me)

				RemoveHandler frmUsers_Profil.ProfilUpdated, AddressOf MajProfil_ProfilUpdated
			End Using
		End If
	End Sub

#End Region

#Region "   M�thodes overrides   "

	Private Sub LoadProfils()
		_Profils = New ProfilCollection
		' The collection is hooked to the base form's events only while LoadProfils runs and
		' unhooked right after.
		ConnectBaseFormEvents(_Profils)
		_Profils.LoadProfils(_Appl)
		DisconnectBaseFormEvents(_Profils)
		dBindProfils.DataSource = _Profils
		CompteElements()
	End Sub

	Private Sub ResetProfils()
		' Binding to the Profil type instead of Nothing keeps the item type known while holding no
		' rows.
		dBindProfils.DataSource = GetType(Profil)
		_Profils = Nothing
		dBindProfils.ResetBindings(False)
		CompteElements()
	End Sub

	''' <summary>
	''' Besides the count, both edit buttons follow whether a row is current; delete stays disabled
	''' whatever the selection.
	''' </summary>
	Protected Overrides Sub OnCompteElements(e As EventArgs)
		MyBase.OnCompteElements(e)
		If dBindProfils.Count = 0 Then
			StatusSetInfo(FormIcons.Information, "Nb de profils : {0}", 0)
		Else
			StatusSetInfo(FormIcons.Information, "Nb de profils : {0}", dBindProfils.Count)
		End If
		btnModifDroit.Enabled = dBindProfils.Current IsNot Nothing
		btnModifUsers.Enabled = dBindProfils.Current IsNot Nothing
		btnSuppr.Enabled = False
	End Sub

	''' <summary>
	''' Status text shown while the profile query runs.
	''' </summary>
	Protected Overrides Sub BeginExecQueryAction(e As GallaTor.Data.BeginExecQueryEventArgs)
		MyBase.BeginExecQueryAction(e)

		StatusSetInfo(FormIcons.Loupe, "Recherche des profils ...")
	End Sub

	''' <summary>
	''' Status text shown while query results are loaded.
	''' </summary>
	Protected Overrides Sub BeginLoadDataAction(e As GallaTor.Data.BeginLoadDataEventArgs)
		MyBase.BeginLoadDataAction(e)

		StatusSetInfo(FormIcons.Import, "Chargement des profils ...")
	End Sub

#End Region

End Class
End Namespace
