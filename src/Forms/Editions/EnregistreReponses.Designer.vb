#Region " Imports "

Imports GallaTor.Winforms
Imports GallaTor.Winforms.KryptonToolkit
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports Krypton.Toolkit

#End Region

Namespace Forms.Editions
Partial Public NotInheritable Class EnregistreReponses
	Inherits BaseForm

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		components = New ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnregistreReponses))
		Combo_Document = New KryptonComboBox()
		dBind_Courrier = New BindingSource(components)
		Lbl_Document = New KryptonLabel()
		Grid_Eleveur = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
		Col_Select = New DataGridViewCheckBoxColumn()
		Col_NumTiers = New DataGridViewTextBoxColumn()
		Col_Nom = New DataGridViewTextBoxColumn()
		Col_Commune = New DataGridViewTextBoxColumn()
		Col_DtHeEdition = New DataGridViewTextBoxColumn()
		Col_LblRelance = New DataGridViewTextBoxColumn()
		dBind_Reponses = New BindingSource(components)
		KryptonGroup1 = New KryptonGroup()
		ctlDepartement = New Controls.DepartementSelector()
		ctlAnnee = New GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector()
		CtlOrganisme_Organisme = New Controls.OrganismeSelector()
		Btn_Rechercher = New KryptonButton()
		KryptonGroup2 = New KryptonGroup()
		KryptonLabel1 = New KryptonLabel()
		MultiSel_Liste = New GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect()
		Btn_Validation = New KryptonButton()
		Btn_Fermer = New KryptonButton()
		Btn_Reedition = New KryptonButton()
		CType(Combo_Document, ComponentModel.ISupportInitialize).BeginInit()
		CType(dBind_Courrier, ComponentModel.ISupportInitialize).BeginInit()
		CType(Grid_Eleveur, ComponentModel.ISupportInitialize).BeginInit()
		CType(dBind_Reponses, ComponentModel.ISupportInitialize).BeginInit()
		CType(KryptonGroup1, ComponentModel.ISupportInitialize).BeginInit()
		CType(KryptonGroup1.Panel, ComponentModel.ISupportInitialize).BeginInit()
		KryptonGroup1.Panel.SuspendLayout()
		CType(ctlDepartement, ComponentModel.ISupportInitialize).BeginInit()
		CType(ctlAnnee, ComponentModel.ISupportInitialize).BeginInit()
		CType(CtlOrganisme_Organisme, ComponentModel.ISupportInitialize).BeginInit()
		CType(KryptonGroup2, ComponentModel.ISupportInitialize).BeginInit()
		CType(KryptonGroup2.Panel, ComponentModel.ISupportInitialize).BeginInit()
		KryptonGroup2.Panel.SuspendLayout()
		CType(MultiSel_Liste, ComponentModel.ISupportInitialize).BeginInit()
		SuspendLayout()
		' 
		' Combo_Document
		' 
		Combo_Document.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
		Combo_Document.BackColor = Color.White
		Combo_Document.DataSource = dBind_Courrier
		Combo_Document.DisplayMember = "Titre"
		Combo_Document.DropDownStyle = ComboBoxStyle.DropDownList
		Combo_Document.DropDownWidth = 275
		Combo_Document.IntegralHeight = False
		Combo_Document.Location = New Point(73, 45)
		Combo_Document.Name = "Combo_Document"
		Combo_Document.Size = New Size(692, 22)
		Combo_Document.TabIndex = 5
		Combo_Document.ValueMember = "IdEdition"
		' 
		' dBind_Courrier
		' 
		dBind_Courrier.DataSource = GetType(GallaTor.Objets.Editions.BaseModeleEdition)
		' 
		' Lbl_Document
		' 
		Lbl_Document.Location = New Point(3, 46)
		Lbl_Document.Name = "Lbl_Document"
		Lbl_Document.Size = New Size(55, 20)
		Lbl_Document.TabIndex = 4
		Lbl_Document.Values.Text = "Courrier"
		' 
		' Grid_Eleveur
		' 
		Grid_Eleveur.AllowUserToAddRows = False
		Grid_Eleveur.AllowUserToDeleteRows = False
		Grid_Eleveur.AllowUserToResizeRows = False
		DataGridViewCellStyle1.BackColor = Color.White
		DataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(CByte(49), CByte(105), CByte(198))
		DataGridViewCellStyle1.SelectionForeColor = Color.White
		Grid_Eleveur.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Grid_Eleveur.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
		Grid_Eleveur.AutoGenerateColumns = False
		Grid_Eleveur.BorderStyle = BorderStyle.None
		Grid_Eleveur.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Grid_Eleveur.Columns.AddRange(New DataGridViewColumn() {Col_Select, Col_NumTiers, Col_Nom, Col_Commune, Col_DtHeEdition, Col_LblRelance})
		Grid_Eleveur.DataSource = dBind_Reponses
		Grid_Eleveur.DisableContextMenu = False
		Grid_Eleveur.DisableTopLeftMenu = False
		Grid_Eleveur.Location = New Point(10, 33)
		Grid_Eleveur.MultiSelect = False
		Grid_Eleveur.Name = "Grid_Eleveur"
		Grid_Eleveur.RowHeadersVisible = False
		Grid_Eleveur.SelectionMode = DataGridViewSelectionMode.FullRowSelect
		Grid_Eleveur.Size = New Size(755, 240)
		Grid_Eleveur.TabIndex = 1
		' 
		' Col_Select
		' 
		Col_Select.DataPropertyName = "Selected"
		Col_Select.FillWeight = 20F
		Col_Select.HeaderText = "*"
		Col_Select.Name = "Col_Select"
		Col_Select.Width = 20
		' 
		' Col_NumTiers
		' 
		Col_NumTiers.DataPropertyName = "IdentifiantTiers"
		Col_NumTiers.HeaderText = "N° tiers"
		Col_NumTiers.Name = "Col_NumTiers"
		Col_NumTiers.ReadOnly = True
		' 
		' Col_Nom
		' 
		Col_Nom.DataPropertyName = "DenominationTiers"
		Col_Nom.FillWeight = 220F
		Col_Nom.HeaderText = "Nom"
		Col_Nom.Name = "Col_Nom"
		Col_Nom.ReadOnly = True
		Col_Nom.Width = 200
		' 
		' Col_Commune
		' 
		Col_Commune.DataPropertyName = "CommuneTiers"
		Col_Commune.FillWeight = 220F
		Col_Commune.HeaderText = "Commune"
		Col_Commune.Name = "Col_Commune"
		Col_Commune.ReadOnly = True
		Col_Commune.Width = 200
		' 
		' Col_DtHeEdition
		' 
		Col_DtHeEdition.DataPropertyName = "DateHeureEdition"
		Col_DtHeEdition.HeaderText = "Date Edit."
		Col_DtHeEdition.Name = "Col_DtHeEdition"
		Col_DtHeEdition.ReadOnly = True
		' 
		' Col_LblRelance
		' 
		Col_LblRelance.DataPropertyName = "LibelleRelance"
		Col_LblRelance.HeaderText = "Type Edit."
		Col_LblRelance.Name = "Col_LblRelance"
		Col_LblRelance.ReadOnly = True
		' 
		' dBind_Reponses
		' 
		dBind_Reponses.AllowNew = False
		dBind_Reponses.DataSource = GetType(GallaTor.Objets.Editions.BaseEditHistoView)
		' 
		' KryptonGroup1
		' 
		KryptonGroup1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
		KryptonGroup1.Location = New Point(0, 2)
		KryptonGroup1.Name = "KryptonGroup1"
		KryptonGroup1.Panel.Controls.Add(ctlDepartement)
		KryptonGroup1.Panel.Controls.Add(ctlAnnee)
		KryptonGroup1.Panel.Controls.Add(CtlOrganisme_Organisme)
		KryptonGroup1.Panel.Controls.Add(Btn_Rechercher)
		KryptonGroup1.Panel.Controls.Add(Combo_Document)
		KryptonGroup1.Panel.Controls.Add(Lbl_Document)
		KryptonGroup1.Size = New Size(783, 81)
		KryptonGroup1.StateCommon.Border.DrawBorders = PaletteDrawBorders.Top Or PaletteDrawBorders.Right Or PaletteDrawBorders.Bottom Or PaletteDrawBorders.Left
		KryptonGroup1.StateCommon.Border.Rounding = 7F
		KryptonGroup1.TabIndex = 0
		' 
		' ctlDepartement
		' 
		ctlDepartement.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Opaque
		ctlDepartement.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
		ctlDepartement.Location = New Point(277, 16)
		ctlDepartement.Name = "ctlDepartement"
		ctlDepartement.Size = New Size(117, 22)
		ctlDepartement.TabIndex = 11
		ctlDepartement.Titre = "Dept."
		' 
		' ctlAnnee
		' 
		ctlAnnee.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Opaque
		ctlAnnee.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
		ctlAnnee.Location = New Point(172, 16)
		ctlAnnee.Name = "ctlAnnee"
		ctlAnnee.Size = New Size(98, 22)
		ctlAnnee.TabIndex = 8
		' 
		' CtlOrganisme_Organisme
		' 
		CtlOrganisme_Organisme.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Opaque
		CtlOrganisme_Organisme.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
		CtlOrganisme_Organisme.LoadMode = Lordaren.Winforms.KryptonToolkit.Controls.CtlOrganismeLoadMode.UtiliserContexteSecurite
		CtlOrganisme_Organisme.Location = New Point(3, 16)
		CtlOrganisme_Organisme.MinimumSize = New Size(103, 20)
		CtlOrganisme_Organisme.Name = "CtlOrganisme_Organisme"
		CtlOrganisme_Organisme.Size = New Size(163, 22)
		CtlOrganisme_Organisme.TabIndex = 7
		' 
		' Btn_Rechercher
		' 
		Btn_Rechercher.Anchor = AnchorStyles.Top Or AnchorStyles.Right
		Btn_Rechercher.Location = New Point(673, 14)
		Btn_Rechercher.Name = "Btn_Rechercher"
		Btn_Rechercher.Size = New Size(92, 25)
		Btn_Rechercher.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
		Btn_Rechercher.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
		Btn_Rechercher.TabIndex = 6
		Btn_Rechercher.Values.DropDownArrowColor = Color.Empty
		Btn_Rechercher.Values.Image = CType(resources.GetObject("Btn_Rechercher.Values.Image"), Image)
		Btn_Rechercher.Values.Text = "Rechercher"
		' 
		' KryptonGroup2
		' 
		KryptonGroup2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
		KryptonGroup2.Location = New Point(0, 89)
		KryptonGroup2.Name = "KryptonGroup2"
		KryptonGroup2.Panel.Controls.Add(KryptonLabel1)
		KryptonGroup2.Panel.Controls.Add(MultiSel_Liste)
		KryptonGroup2.Panel.Controls.Add(Btn_Validation)
		KryptonGroup2.Panel.Controls.Add(Btn_Fermer)
		KryptonGroup2.Panel.Controls.Add(Btn_Reedition)
		KryptonGroup2.Panel.Controls.Add(Grid_Eleveur)
		KryptonGroup2.Size = New Size(783, 320)
		KryptonGroup2.StateCommon.Border.DrawBorders = PaletteDrawBorders.Top Or PaletteDrawBorders.Right Or PaletteDrawBorders.Bottom Or PaletteDrawBorders.Left
		KryptonGroup2.StateCommon.Border.Rounding = 7F
		KryptonGroup2.TabIndex = 1
		' 
		' KryptonLabel1
		' 
		KryptonLabel1.LabelStyle = LabelStyle.TitleControl
		KryptonLabel1.Location = New Point(3, 3)
		KryptonLabel1.Name = "KryptonLabel1"
		KryptonLabel1.Size = New Size(348, 29)
		KryptonLabel1.TabIndex = 0
		KryptonLabel1.Values.Text = "Liste des courriers suivis sans réponses"
		' 
		' MultiSel_Liste
		' 
		MultiSel_Liste.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
		MultiSel_Liste.Location = New Point(10, 277)
		MultiSel_Liste.MaximumSize = New Size(50, 27)
		MultiSel_Liste.MinimumSize = New Size(50, 27)
		MultiSel_Liste.Name = "MultiSel_Liste"
		MultiSel_Liste.Size = New Size(50, 27)
		MultiSel_Liste.TabIndex = 2
		' 
		' Btn_Validation
		' 
		Btn_Validation.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
		Btn_Validation.Location = New Point(331, 279)
		Btn_Validation.Name = "Btn_Validation"
		Btn_Validation.Size = New Size(200, 25)
		Btn_Validation.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
		Btn_Validation.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
		Btn_Validation.TabIndex = 3
		Btn_Validation.Values.DropDownArrowColor = Color.Empty
		Btn_Validation.Values.Image = CType(resources.GetObject("Btn_Validation.Values.Image"), Image)
		Btn_Validation.Values.Text = "Valider la réponse à ce courrier"
		' 
		' Btn_Fermer
		' 
		Btn_Fermer.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
		Btn_Fermer.Location = New Point(689, 279)
		Btn_Fermer.Name = "Btn_Fermer"
		Btn_Fermer.Size = New Size(76, 25)
		Btn_Fermer.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
		Btn_Fermer.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
		Btn_Fermer.TabIndex = 5
		Btn_Fermer.Values.DropDownArrowColor = Color.Empty
		Btn_Fermer.Values.Image = CType(resources.GetObject("Btn_Fermer.Values.Image"), Image)
		Btn_Fermer.Values.Text = "Fermer"
		' 
		' Btn_Reedition
		' 
		Btn_Reedition.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
		Btn_Reedition.Location = New Point(537, 279)
		Btn_Reedition.Name = "Btn_Reedition"
		Btn_Reedition.Size = New Size(146, 25)
		Btn_Reedition.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
		Btn_Reedition.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
		Btn_Reedition.TabIndex = 4
		Btn_Reedition.Values.DropDownArrowColor = Color.Empty
		Btn_Reedition.Values.Image = CType(resources.GetObject("Btn_Reedition.Values.Image"), Image)
		Btn_Reedition.Values.Text = "Rééditer cette édition"
		' 
		' EnregistreReponses
		' 
		AutoScaleDimensions = New SizeF(6F, 14F)
		AutoScaleMode = AutoScaleMode.Font
		ClientSize = New Size(783, 435)
		Controls.Add(KryptonGroup2)
		Controls.Add(KryptonGroup1)
		Icon = CType(resources.GetObject("$this.Icon"), Icon)
		Name = "EnregistreReponses"
		ShowStatusStrip = True
		StartPosition = FormStartPosition.CenterParent
		Text = "Editions - Enregistrement des réponses aux courriers suivis"
		Controls.SetChildIndex(KryptonGroup1, 0)
		Controls.SetChildIndex(KryptonGroup2, 0)
		CType(Combo_Document, ComponentModel.ISupportInitialize).EndInit()
		CType(dBind_Courrier, ComponentModel.ISupportInitialize).EndInit()
		CType(Grid_Eleveur, ComponentModel.ISupportInitialize).EndInit()
		CType(dBind_Reponses, ComponentModel.ISupportInitialize).EndInit()
		CType(KryptonGroup1.Panel, ComponentModel.ISupportInitialize).EndInit()
		KryptonGroup1.Panel.ResumeLayout(False)
		KryptonGroup1.Panel.PerformLayout()
		CType(KryptonGroup1, ComponentModel.ISupportInitialize).EndInit()
		CType(ctlDepartement, ComponentModel.ISupportInitialize).EndInit()
		CType(ctlAnnee, ComponentModel.ISupportInitialize).EndInit()
		CType(CtlOrganisme_Organisme, ComponentModel.ISupportInitialize).EndInit()
		CType(KryptonGroup2.Panel, ComponentModel.ISupportInitialize).EndInit()
		KryptonGroup2.Panel.ResumeLayout(False)
		KryptonGroup2.Panel.PerformLayout()
		CType(KryptonGroup2, ComponentModel.ISupportInitialize).EndInit()
		CType(MultiSel_Liste, ComponentModel.ISupportInitialize).EndInit()
		ResumeLayout(False)
		PerformLayout()
	End Sub

	Friend WithEvents Grid_Eleveur As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
	Friend WithEvents dBind_Courrier As BindingSource
	Friend WithEvents Combo_Document As KryptonComboBox
	Friend WithEvents Lbl_Document As KryptonLabel
	Friend WithEvents dBind_Reponses As BindingSource
	Friend WithEvents KryptonGroup1 As KryptonGroup
	Friend WithEvents Btn_Rechercher As KryptonButton
	Friend WithEvents KryptonGroup2 As KryptonGroup
	Friend WithEvents Btn_Fermer As KryptonButton
	Friend WithEvents Btn_Reedition As KryptonButton
	Friend WithEvents Btn_Validation As KryptonButton
	Friend WithEvents MultiSel_Liste As GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect
	Friend WithEvents KryptonLabel1 As KryptonLabel
	Friend WithEvents CtlOrganisme_Organisme As Controls.OrganismeSelector
	Friend WithEvents ctlAnnee As GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector
	Friend WithEvents ctlDepartement As Controls.DepartementSelector
	Friend WithEvents Col_Select As DataGridViewCheckBoxColumn
	Friend WithEvents Col_NumTiers As DataGridViewTextBoxColumn
	Friend WithEvents Col_Nom As DataGridViewTextBoxColumn
	Friend WithEvents Col_Commune As DataGridViewTextBoxColumn
	Friend WithEvents Col_DtHeEdition As DataGridViewTextBoxColumn
	Friend WithEvents Col_LblRelance As DataGridViewTextBoxColumn

End Class
End Namespace
