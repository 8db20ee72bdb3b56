' A window that lists the stored edition history for a tiers chosen in a selection control, and
' lets the user reprint or remove one entry. On load it resolves a keyed UI worker for the Domaine
' value, so Domaine must be set before the form loads. The worker supplies the tiers defaults, the
' search results bound to dBind_Editions, the reprint through its mail-merge object and the update
' after deletion. Search events from SelectionTiers drive the cursor, the list reload and the
' focus, while each change of current row recomputes which buttons are enabled.
#Region " Imports ... "

Imports GallaTor
Imports GallaTor.Objets.Editions
Imports GallaTor.Objets.Core
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.KryptonToolkit
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Lordaren.Core.UI
Imports Microsoft.Extensions.DependencyInjection

#End Region

Namespace Forms.Editions
Public NotInheritable Class HistoriqueEditions : Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

#Region " Constructeurs ... "

    Public Sub New(services As IServiceProvider)
        MyBase.New(services)
        InitializeComponent()
    End Sub

#End Region

#Region " Gestion de la fenêtre "

    Private Sub For_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SelectionTiers.Focus()
    End Sub

    Private Sub For_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.IsDesignerHosted = True Then Exit Sub
        ' GetRequiredKeyedService throws when no worker is registered under this Domaine key, so
        ' the form cannot load for an unregistered domain.
        UIWorker = ServiceProviderKeyedServiceExtensions.GetRequiredKeyedService(Of IHistoriqueEditionsUIWorker)(Me.Services, Domaine)
        ResetData()
        ' Binding a Type rather than a list gives the grid the BaseEditHistoView schema with no
        ' rows, so designer columns bind before any search has run.
        dBind_Editions.DataSource = GetType(BaseEditHistoView)
        With SelectionTiers
            .SelectTypeTiers(UIWorker.TypeTiersDefaut)
            .AllowedTiers = UIWorker.AllowedTiers
            .NumTiersEnabled = UIWorker.NumTiersEnabled
        End With
        With dGrid_Editions
            ' Columns come from the designer; turning generation off keeps other public properties
            ' of the view from showing as extra columns.
            .AutoGenerateColumns = False
            .DataSource = dBind_Editions
        End With
        CompteElements()
    End Sub

#End Region

#Region " Propriétés ... "

    Public Property Domaine As LordarenDomainEnum

    Public Property TitreFenetre As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until Load runs, and in the designer, which is why the handlers below check it
    ''' before use.
    ''' </summary>
    Private Property UIWorker As IHistoriqueEditionsUIWorker

#End Region

#Region " Gestion de la sélection d'un cheptel "

    Private Sub SelectionTiers_NouvelleRecherche(ByVal sender As Object, ByVal e As EventArgs) Handles SelectionTiers.NouvelleRecherche
        ' The hourglass set here is restored by whichever outcome handler runs next, found or not
        ' found.
        CursorSetHourglass()
        Btn_Reedition.Enabled = False
    End Sub

    Private Sub SelectionTiers_RechercheNonTrouve(ByVal sender As Object, ByVal e As EventArgs) Handles SelectionTiers.RechercheNonTrouve
        Btn_Reedition.Enabled = False
        ' The sort expression is cleared together with the data source so no sort is left over for
        ' the next result list.
        dBind_Editions.Sort = String.Empty
        dBind_Editions.DataSource = Nothing
        CompteElements()
        CursorSetDefaut()
        SelectionTiers.Focus()
    End Sub

    Private Sub SelectionTiers_RechercheTrouve(ByVal sender As Object, ByVal e As EventArgs) Handles SelectionTiers.RechercheTrouve
        LoadEditions()
        CursorSetDefaut()
        SelectionTiers.Focus()
    End Sub

#End Region

#Region " Gestions des actions ... "

    Private Sub Btn_Fermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Fermer.Click
        Me.Close()
    End Sub

    Private Sub Btn_Reedition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Reedition.Click
        Dim histoView As BaseEditHistoView
        If UIWorker Is Nothing Then Exit Sub
        histoView = TryCast(dBind_Editions.Current, BaseEditHistoView)
        If histoView Is Nothing Then Exit Sub
        ' Rechecked here even though MajBoutons gates the button, because the click handler reads
        ' the current row again.
        If histoView.Modele.HasReedition = False Then Exit Sub
        Try
            UIWorker.LoadPublipostage(histoView)
            ' The form's base events are hooked to the mail-merge object only for the reprint
            ' call. The Finally resets the mail-merge object on every path. Only a
            ' NullReferenceException gets the message and status reset; other exceptions propagate
            ' after the reset.
            Me.ConnectBaseFormEvents(UIWorker.Publipostage)
            UIWorker.Reedition(histoView)
            Me.DisconnectBaseFormEvents(UIWorker.Publipostage)
        Catch ex As NullReferenceException
            UserMessage.MessageCritical("Erreur de chargement d'un courrier", "Le courrier que vous voulez rééditer n'a pu être chargé.")
            ResetAllStatusInfo()
        Finally
            UIWorker.ResetPublipostage()
        End Try
    End Sub

    Private Sub Btn_Supprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Supprimer.Click
        Dim histoView As BaseEditHistoView
        If UIWorker Is Nothing Then Exit Sub
        histoView = TryCast(dBind_Editions.Current, BaseEditHistoView)
        If histoView Is Nothing Then Exit Sub
        If UserMessage.MessageQuestion(MessageQuestionType.Yes_No, _
                                       "Demande de confirmation", _
                                       "Etes-vous sûr de vouloir supprimer cette édition de l'historique ?") = UserMessageResponse.Yes Then
            ' Delete marks the view and UpdateEdition writes it. On success the row leaves the
            ' list at once. The list is then reloaded from the worker either way, so the grid
            ' matches the stored history even when the update returns False.
            histoView.Delete()
            If UIWorker.UpdateEdition(histoView) Then
                dBind_Editions.RemoveCurrent()
            End If
            LoadEditions()
        End If
        MajBoutons()
    End Sub


#End Region

#Region " Gestion des éditions ... "

    Private Sub LoadEditions()
        If UIWorker Is Nothing Then Exit Sub
        dBind_Editions.DataSource = UIWorker.RechercheEditions(SelectionTiers.Tiers)
        CompteElements()
    End Sub

#End Region

#Region " Gestion fonctionnelle de la liste "

    ''' <summary>
    ''' With three rows bound, the status bar reads "Nb d'édition(s) : 3".
    ''' </summary>
    Protected Overrides Sub OnCompteElements(ByVal e As EventArgs)
        MyBase.OnCompteElements(e)
        StatusSetInfo(FormIcons.Information, _
                      "Nb d'édition(s) : {0}", _
                      dBind_Editions.Count)
    End Sub

#End Region

    Private Sub ResetData()
        dBind_Editions.DataSource = GetType(BaseEditHistoView)
        SelectionTiers.Reset()
        CompteElements()
    End Sub

    Private Sub MajBoutons()
        Dim histoView As BaseEditHistoView
        If dBind_Editions.Current Is Nothing Then
            Btn_Supprimer.Enabled = False
            Btn_Reedition.Enabled = False
            Exit Sub
        End If
        histoView = dBind_Editions.Current
        ' Deletion is offered only for the last-ranked entry that also allows deletion. Reprint
        ' needs a model that supports it and permission to modify.
        Btn_Supprimer.Enabled = (Not histoView Is Nothing) AndAlso (histoView.EstDernierRang And histoView.IsAllowedSuppression)
        Btn_Reedition.Enabled = histoView.Modele.HasReedition And histoView.IsAllowedModification
    End Sub

    Private Sub dGrid_Editions_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dGrid_Editions.DataError
        ' Errors raised while painting are cancelled so a bad value does not bring up the grid's
        ' default error dialog. Errors in other contexts keep the default handling.
        If e.Context = DataGridViewDataErrorContexts.Display Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dGrid_Editions_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dGrid_Editions.CellFormatting
        Dim histoView As BaseEditHistoView
        Dim sColonne As String
        ' Header cells arrive with index -1 and have no bound item.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        histoView = dGrid_Editions.Rows(e.RowIndex).DataBoundItem
        If histoView Is Nothing Then Exit Sub
        ' Only rows with both an edit and a follow-up defined get coloured, and only in Col_Suivi.
        ' A reply coded "OK" shows green on light grey, "RE" pale violet red, and any other code
        ' red. No reply shows black on a darker grey. Selection colours match so the status stays
        ' visible on the selected row.
        If Not histoView.IsDefinedEdit Then Exit Sub
        If Not histoView.IsDefinedSuivi Then Exit Sub
        sColonne = dGrid_Editions.Columns(e.ColumnIndex).Name
        Select Case sColonne
            Case "Col_Suivi"
                If histoView.SuiviReponse Then
                    e.CellStyle.BackColor = Color.FromArgb(240, 240, 240)
                    e.CellStyle.SelectionBackColor = Color.FromArgb(240, 240, 240)
                    Select Case histoView.CodeReponse
                        Case "RE"
                            e.CellStyle.ForeColor = Color.PaleVioletRed
                            e.CellStyle.SelectionForeColor = Color.PaleVioletRed
                        Case "OK"
                            e.CellStyle.ForeColor = Color.Green
                            e.CellStyle.SelectionForeColor = Color.Green
                        Case Else
                            e.CellStyle.ForeColor = Color.Red
                            e.CellStyle.SelectionForeColor = Color.Red
                    End Select
                Else
                    e.CellStyle.BackColor = Color.FromArgb(200, 200, 200)
                    e.CellStyle.SelectionBackColor = Color.FromArgb(200, 200, 200)
                    e.CellStyle.ForeColor = Color.Black
                    e.CellStyle.SelectionForeColor = Color.Black
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every row change, including when a reload or removal moves the current item.
    ''' </summary>
    Private Sub dBind_Editions_CurrentChanged(sender As Object, e As EventArgs) Handles dBind_Editions.CurrentChanged
        MajBoutons()
    End Sub

End Class
End Namespace
