Imports Lordaren.Core
Imports Lordaren.Core.UI
Imports GallaTor.UI.Core
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.Objets.Editions
Imports GallaTor.Objets.References
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports Microsoft.Extensions.DependencyInjection

Namespace Forms.Editions

    Public NotInheritable Class EditionRelances
        Inherits BaseForm
        ' Variables privates

        '------------------------------------
        'Propri�t�s
        '------------------------------------

#Region "Propri�t�s"

        'Propri�t� DOMAINE
        Private _Domaine As LordarenDomainEnum

        ''' <summary>
        ''' This stays Nothing until the Load handler resolves it, so every handler that uses
        ''' UIWorker assumes Load has already run.
        ''' </summary>
        Private _UIWorker As IEditionRelancesUIWorker

#End Region

        '-----------------------------------
        'M�thodes
        '-----------------------------------

#Region "M�thodes"

        '****************************************************
        'Nom de la m�thode : Form_Activated
        'Objet : Se met ici pour avoir acc�s de suite au formulaire.
        '****************************************************

        Public Sub New(ByVal services As IServiceProvider)
            MyBase.New(services)
            InitializeComponent()
        End Sub

        Private Sub For_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
            ' Puts the cursor on the maximum field each time the form is activated.
            Me.Txt_MaxElev.Focus()
        End Sub

        '****************************************************
        'Nom de la m�thode : Form_Load
        'Objet : Remplit la combo des annexes � la charge de la combo,
        '  et positionne les diff�rentes valeurs de base
        '****************************************************

        Private Sub For_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            ' In the designer no service provider is available, so nothing is resolved or loaded
            ' there.
            If (MyBase.IsDesignerHosted()) Then Return
            ' The worker is a keyed service looked up by Domaine, so Domaine must be set before
            ' the form loads; otherwise the enum's default value is used as the key.
            ' GetRequiredKeyedService throws when no worker is registered under that key.
            Me.UIWorker = Me.Services.GetRequiredKeyedService(Of IEditionRelancesUIWorker)(Domaine)
            Me.ctlAnnee.FillAnnees(2000)
            ' Chargement des d�finitions des courriers
            Me.LoadEditions()
        End Sub

        '****************************************************
        'Nom de la m�thode : ~Domaine
        'Objet : Propri�t� ~Domaine de l'�diteur de d�finitions
        '****************************************************

        Public Property Domaine() As LordarenDomainEnum
            Get
                Return _Domaine
            End Get
            Set(ByVal Value As LordarenDomainEnum)
                _Domaine = Value
            End Set
        End Property

        '****************************************************
        'Nom de la m�thode : TitreFenetre
        'Objet : Propri�t� TitreFenetre de l'�diteur de d�finitions.
        '  Le g�n�rateur est utilis� pour les relances et les lettres...
        '****************************************************

        Public Property TitreFenetre() As String
            Get
                Return Me.Text
            End Get
            Set(ByVal Value As String)
                Me.Text = Value
            End Set
        End Property

        Private Property UIWorker() As IEditionRelancesUIWorker
            Get
                Return Me._UIWorker
            End Get
            Set(ByVal Value As IEditionRelancesUIWorker)
                Me._UIWorker = Value
            End Set
        End Property

        '****************************************************
        'Nom de la m�thode : Btn_Rechercher_Click
        'Objet : Initialise le publipostage puis l'active.
        '  Busines Logique : cf. ~Lordaren.BusinessLogic.Editions.Publipostage dans traitement Courrier.vb
        '****************************************************

        Private Sub Btn_Rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rechercher.Click
            If (Me.UIWorker.Publipostage IsNot Nothing) Then
                ' Base form events are connected only while the worker runs, so the form shows its
                ' progress and messages for this call only.
                Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)
                Try
                    ' Ajout du 13/02/08
                    If (String.IsNullOrEmpty(Txt_MaxElev.Text)) Then
                        ' An empty maximum is sent as 0. The day count relies on the Leave handler
                        ' restoring "30" when the box is left empty.
                        Me.UIWorker.RechercheRelance(0, CInt(Me.Txt_NbJours.Text))
                    Else
                        Me.UIWorker.RechercheRelance(CInt(Me.Txt_MaxElev.Text), CInt(Me.Txt_NbJours.Text))
                    End If
                    ' The search replaces the worker's items, so the grid is rebound to show the new
                    ' result.
                    Me.dBind_Elements.DataSource = Me.UIWorker.Items
                    ' Fin de l'ajout du 13/02/08
                Finally
                    Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
                End Try
                Me.CompteElements()
            End If
        End Sub

        '****************************************************
        'Nom de la m�thode : Btn_Print_Click
        'Objet : Edite les courriers de relances.
        '  Busines Logique : cf. ~Lordaren.BusinessLogic.Editions.Publipostage dans traitement Courrier.vb
        '****************************************************

        Private Sub Btn_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
            If (Me.UIWorker.Publipostage IsNot Nothing) Then
                Me.ConnectBaseFormEvents(Me.UIWorker.Publipostage)
                Try
                    Me.UIWorker.Publipostage.PrintRelance()
                Finally
                    Me.DisconnectBaseFormEvents(Me.UIWorker.Publipostage)
                End Try
            End If
        End Sub

        '****************************************************
        'Nom de la m�thode : Btn_Fermer_Click
        'Objet : Quitte le formulaire.
        '****************************************************

        Private Sub Btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Fermer.Click
            Me.Close()
        End Sub

        '****************************************************
        'Nom de la m�thode : Textbox_Numeric_KeyPress
        'Objet : Ne laisse entrez que des chiffres
        '****************************************************

        Private Sub Textbox_Numeric_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_MaxElev.KeyPress, Txt_NbJours.KeyPress
            ' Digits pass, and so do control keys such as Backspace, because they are in none of
            ' these categories. With MaxLength 4, typed values range from 0 to 9999.
            If (Char.IsLetter(e.KeyChar) Or _
                Char.IsPunctuation(e.KeyChar) Or _
                Char.IsSymbol(e.KeyChar) Or _
                Char.IsWhiteSpace(e.KeyChar)) Then
                e.Handled = True
            End If
        End Sub

        '****************************************************
        'Nom de la m�thode : Txt_NbJours_Leave
        'Objet : Met une valeur par d�faut lorsque le champ est vide.
        '****************************************************

        Private Sub Txt_NbJours_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_NbJours.Leave
            ' Puts back the same default as the designer, so the search always has a day count to
            ' convert.
            If (String.IsNullOrEmpty(Txt_NbJours.Text)) Then
                Txt_NbJours.Text = "30"
            End If
        End Sub

        '****************************************************
        'Nom de la m�thode : Grid_Eleveur_CurrentCellDirtyStateChanged
        'Objet : Rend la checkbox r�active imm�diatement
        '****************************************************

        Private Sub Grid_Eleveur_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Eleveur.CurrentCellDirtyStateChanged
            ' A checkbox edit stays pending until the cell is left. Committing it at once pushes
            ' the value into the bound Selected property, so the counts and the Print button
            ' follow each click.
            If TypeOf CType(sender, GallaTor.Winforms.KryptonToolkit.Controls.DataGridView).CurrentCell Is DataGridViewCheckBoxCell Then
                Me.Grid_Eleveur.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Me.CompteElements()
                ' Refreshes the current row so the grid shows the committed value.
                Me.dBind_Elements.ResetCurrentItem()
            End If
        End Sub

        '****************************************************
        'Nom de la m�thode : OnCompteElements
        'Objet : Compte le nombre de fiches
        '****************************************************

        Protected Overrides Sub OnCompteElements(ByVal e As System.EventArgs)
            MyBase.OnCompteElements(e)
            ' The search inputs are usable only when at least one letter template is loaded.
            Me.Combo_Document.Enabled = Me.dBind_Courrier.Count > 0
            Me.Btn_Rechercher.Enabled = Me.dBind_Courrier.Count > 0
            Me.Txt_MaxElev.Enabled = Me.dBind_Courrier.Count > 0
            Me.Txt_NbJours.Enabled = Me.dBind_Courrier.Count > 0
            Me.MultiSel_Liste.LinkedElementsCount = Me.dBind_Elements.Count
            ' There are three states. With no publipostage, counts show zero and both buttons are
            ' off. When it is idle, counts are shown and Print needs at least one selected item.
            ' While printing, both buttons are off and the status text is left as it was.
            If (Me.UIWorker.Publipostage Is Nothing) Then
                Me.StatusSetInfo(FormIcons.Information, "Nb �ditions : {0}  -  Nb �ditions s�lect. : {1}", 0, 0)
                Me.Btn_Print.Enabled = False
                ' This overrides the template-based enabling set above, since searching needs a
                ' loaded publipostage.
                Me.Btn_Rechercher.Enabled = False
            ElseIf Me.UIWorker.Publipostage.IsPrinting = False Then
                Me.StatusSetInfo(FormIcons.Information, "Nb �ditions : {0}  -  Nb �ditions s�lect. : {1}", Me.UIWorker.Publipostage.NombreTotalRelance, Me.UIWorker.Publipostage.NombreTotalRelanceSelectionne)
                Me.Btn_Print.Enabled = Me.UIWorker.Publipostage.NombreTotalRelanceSelectionne > 0
                Me.Btn_Rechercher.Enabled = True
            Else
                Me.Btn_Print.Enabled = False
                Me.Btn_Rechercher.Enabled = False
            End If
        End Sub


        '****************************************************
        'Nom de la m�thode : LoadEditions
        'Objet : charge les courriers.
        '****************************************************
        Private Sub LoadEditions()
            ' When no year or no organisation is selected, the templates already bound are kept.
            If (Me.ctlAnnee.Annee Is Nothing Or Me.CtlOrganisme_Organisme.Organisme Is Nothing) Then Return
            ' Rebinding changes Current, which runs dBind_Courrier_CurrentChanged and loads the
            ' publipostage for the first template.
            Me.dBind_Courrier.DataSource = Me.UIWorker.LoadEditions(Me.ctlAnnee.Annee.ToOldAnnee(), Me.CtlOrganisme_Organisme.Organisme)
            Me.CompteElements()
            Me.Combo_Document.Refresh()
        End Sub

        '****************************************************
        'Nom de la m�thode : dBind_Courrier_CurrentChanged
        'Objet : Actions � effectuer lors du changement d'�dition
        '****************************************************

        Private Sub dBind_Courrier_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dBind_Courrier.CurrentChanged
            ' The old recipients are cleared first, so the grid stays empty if no template or no
            ' year is selected, or loading fails.
            Me.dBind_Elements.DataSource = GetType(ITiersInformation)
            If (Me.dBind_Courrier.Current Is Nothing OrElse Me.ctlAnnee.Annee Is Nothing) Then
                Me.UIWorker.ResetPublipostage()
            Else
                Dim modeleEdition As BaseModeleEdition = CType(Me.dBind_Courrier.Current, BaseModeleEdition)
                ' The year comes from the selector. It is checked above, since LoadEditions keeps
                ' the bound templates when the year is cleared.
                Me.UIWorker.LoadPublipostage(modeleEdition, Me.ctlAnnee.Annee.ToOldAnnee())
                Me.Grid_Eleveur.AutoGenerateColumns = False
                Me.dBind_Elements.DataSource = Me.UIWorker.Items
            End If
            Me.CompteElements()
        End Sub

        '****************************************************
        'Nom de la m�thode : MultiSel_Liste_SelectAll
        'Objet : S�lectionne tout les �lements
        '****************************************************

        Private Sub MultiSel_Liste_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiSel_Liste.SelectAll
            Me.UIWorker.SelectAll()
            Me.CompteElements()
        End Sub

        '****************************************************
        'Nom de la m�thode : MultiSel_Liste_SelectNone
        'Objet : D�s�lectionne tout les �l�ments
        '****************************************************

        Private Sub MultiSel_Liste_SelectNone(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiSel_Liste.SelectNone
            Me.UIWorker.SelectNone()
            Me.CompteElements()
        End Sub

        '****************************************************
        'Nom de la m�thode : ctlAnnee_AnneeChanged
        'Objet : Actions lors de la modification de la s�lection de l'ann�e
        '****************************************************

        Private Sub ctlAnnee_AnneeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlAnnee.AnneeChanged
            Me.LoadEditions()
        End Sub

        '****************************************************
        'Nom de la m�thode : CtlOrganisme_Organisme_Changed
        'Objtet : Recharge les courriers.
        '****************************************************

        Private Sub CtlOrganisme_Organisme_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtlOrganisme_Organisme.OrganismeChanged
            Me.LoadEditions()
        End Sub

#End Region

    End Class

End Namespace
