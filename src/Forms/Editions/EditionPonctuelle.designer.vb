Namespace Forms.Editions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class EditionPonctuelle
  Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
  'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
  'Ne la modifiez pas à l'aide de l'éditeur de code.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditionPonctuelle))
    Me.Combo_Document = New Krypton.Toolkit.KryptonComboBox
    Me.dBind_Courrier = New System.Windows.Forms.BindingSource(Me.components)
    Me.Lbl_Document = New Krypton.Toolkit.KryptonLabel
    Me.ctlTiers = New Lordaren.Winforms.KryptonToolkit.Controls.TiersSelector
    Me.Lbl_Tiers = New Krypton.Toolkit.KryptonLabel
    Me.Grid_Eleveur = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Me.Col_Selected = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.Col_NumCheptel = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Nom = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Commune = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.dBind_Elements = New System.Windows.Forms.BindingSource(Me.components)
    Me.KryptonGroup1 = New Krypton.Toolkit.KryptonGroup
    Me.ctlAnnee = New GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector
    Me.ctlOrganisme = New Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector
    Me.Btn_Ajouter = New Krypton.Toolkit.KryptonButton
    Me.Btn_Supprimer = New Krypton.Toolkit.KryptonButton
    Me.KryptonGroup2 = New Krypton.Toolkit.KryptonGroup
    Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel
    Me.Btn_Fermer = New Krypton.Toolkit.KryptonButton
    Me.MultiSel_Liste = New GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect
    Me.Btn_Print = New Krypton.Toolkit.KryptonButton
    Me.Ck_SuiviReponse = New Krypton.Toolkit.KryptonCheckBox
    CType(Me.Combo_Document, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dBind_Courrier, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctlTiers, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Grid_Eleveur, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dBind_Elements, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.KryptonGroup1.Panel.SuspendLayout()
    CType(Me.ctlAnnee, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctlOrganisme, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.KryptonGroup2.Panel.SuspendLayout()
    CType(Me.MultiSel_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Combo_Document
    '
    Me.Combo_Document.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Combo_Document.BackColor = System.Drawing.Color.White
    Me.Combo_Document.DataSource = Me.dBind_Courrier
    Me.Combo_Document.DisplayMember = "Titre"
    Me.Combo_Document.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Combo_Document.DropDownWidth = 435
    Me.Combo_Document.IntegralHeight = False
    Me.Combo_Document.Location = New System.Drawing.Point(77, 34)
    Me.Combo_Document.Name = "Combo_Document"
    Me.Combo_Document.Size = New System.Drawing.Size(474, 22)
    Me.Combo_Document.TabIndex = 5
    Me.Combo_Document.ValueMember = "IdEdition"
    '
    'dBind_Courrier
    '
    Me.dBind_Courrier.DataSource = GetType(GallaTor.Objets.Editions.BaseModeleEdition)
    '
    'Lbl_Document
    '
    Me.Lbl_Document.Location = New System.Drawing.Point(5, 38)
    Me.Lbl_Document.Name = "Lbl_Document"
    Me.Lbl_Document.Size = New System.Drawing.Size(55, 20)
    Me.Lbl_Document.TabIndex = 4
    Me.Lbl_Document.Values.Text = "Courrier"
    '
    'ctlTiers
    '
    Me.ctlTiers.AutoLoadTiers = False
    Me.ctlTiers.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Transparent
    Me.ctlTiers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctlTiers.Location = New System.Drawing.Point(91, 62)
    Me.ctlTiers.Name = "ctlTiers"
    Me.ctlTiers.Size = New System.Drawing.Size(120, 23)
    Me.ctlTiers.TabIndex = 7
    '
    'Lbl_Tiers
    '
    Me.Lbl_Tiers.Location = New System.Drawing.Point(3, 64)
    Me.Lbl_Tiers.Name = "Lbl_Tiers"
    Me.Lbl_Tiers.Size = New System.Drawing.Size(90, 20)
    Me.Lbl_Tiers.TabIndex = 6
    Me.Lbl_Tiers.Values.Text = "Ajouter le tiers"
    '
    'Grid_Eleveur
    '
    Me.Grid_Eleveur.AllowUserToAddRows = False
    Me.Grid_Eleveur.AllowUserToDeleteRows = False
    Me.Grid_Eleveur.AllowUserToResizeRows = False
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
    Me.Grid_Eleveur.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
    Me.Grid_Eleveur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Grid_Eleveur.AutoGenerateColumns = False
    Me.Grid_Eleveur.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.Grid_Eleveur.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Selected, Me.Col_NumCheptel, Me.Col_Nom, Me.Col_Commune})
    Me.Grid_Eleveur.DataSource = Me.dBind_Elements
    Me.Grid_Eleveur.DisableContextMenu = False
    Me.Grid_Eleveur.DisableTopLeftMenu = False
    Me.Grid_Eleveur.Location = New System.Drawing.Point(6, 34)
    Me.Grid_Eleveur.MultiSelect = False
    Me.Grid_Eleveur.Name = "Grid_Eleveur"
    Me.Grid_Eleveur.RowHeadersVisible = False
    Me.Grid_Eleveur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.Grid_Eleveur.Size = New System.Drawing.Size(545, 222)
    Me.Grid_Eleveur.TabIndex = 1
    '
    'Col_Selected
    '
    Me.Col_Selected.DataPropertyName = "Selected"
    Me.Col_Selected.FillWeight = 20.0!
    Me.Col_Selected.HeaderText = "*"
    Me.Col_Selected.Name = "Col_Selected"
    Me.Col_Selected.Width = 20
    '
    'Col_NumCheptel
    '
    Me.Col_NumCheptel.DataPropertyName = "IdentifiantTiers"
    Me.Col_NumCheptel.HeaderText = "N° tiers"
    Me.Col_NumCheptel.Name = "Col_NumCheptel"
    Me.Col_NumCheptel.ReadOnly = True
    '
    'Col_Nom
    '
    Me.Col_Nom.DataPropertyName = "DenominationTiers"
    Me.Col_Nom.FillWeight = 220.0!
    Me.Col_Nom.HeaderText = "Nom"
    Me.Col_Nom.Name = "Col_Nom"
    Me.Col_Nom.ReadOnly = True
    Me.Col_Nom.Width = 220
    '
    'Col_Commune
    '
    Me.Col_Commune.DataPropertyName = "CommuneTiers"
    Me.Col_Commune.FillWeight = 180.0!
    Me.Col_Commune.HeaderText = "Commune"
    Me.Col_Commune.Name = "Col_Commune"
    Me.Col_Commune.ReadOnly = True
    Me.Col_Commune.Width = 180
    '
    'dBind_Elements
    '
    Me.dBind_Elements.AllowNew = False
    Me.dBind_Elements.DataSource = GetType(GallaTor.UI.Core.ITiersInformation)
    '
    'KryptonGroup1
    '
    Me.KryptonGroup1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.KryptonGroup1.Location = New System.Drawing.Point(0, 3)
    Me.KryptonGroup1.Name = "KryptonGroup1"
    '
    'KryptonGroup1.Panel
    '
    Me.KryptonGroup1.Panel.Controls.Add(Me.ctlAnnee)
    Me.KryptonGroup1.Panel.Controls.Add(Me.ctlOrganisme)
    Me.KryptonGroup1.Panel.Controls.Add(Me.Btn_Ajouter)
    Me.KryptonGroup1.Panel.Controls.Add(Me.Btn_Supprimer)
    Me.KryptonGroup1.Panel.Controls.Add(Me.ctlTiers)
    Me.KryptonGroup1.Panel.Controls.Add(Me.Combo_Document)
    Me.KryptonGroup1.Panel.Controls.Add(Me.Lbl_Tiers)
    Me.KryptonGroup1.Panel.Controls.Add(Me.Lbl_Document)
    Me.KryptonGroup1.Size = New System.Drawing.Size(564, 96)
    Me.KryptonGroup1.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
          Or Krypton.Toolkit.PaletteDrawBorders.Left) _
          Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
    Me.KryptonGroup1.StateCommon.Border.Rounding = 7.0!
    Me.KryptonGroup1.TabIndex = 0
    '
    'ctlAnnee
    '
    Me.ctlAnnee.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Transparent
    Me.ctlAnnee.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctlAnnee.Location = New System.Drawing.Point(159, 6)
    Me.ctlAnnee.Name = "ctlAnnee"
    Me.ctlAnnee.Size = New System.Drawing.Size(98, 22)
    Me.ctlAnnee.TabIndex = 11
    '
    'ctlOrganisme
    '
    Me.ctlOrganisme.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Transparent
    Me.ctlOrganisme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctlOrganisme.LoadMode = Lordaren.Winforms.KryptonToolkit.Controls.CtlOrganismeLoadMode.UtiliserContexteSecurite
    Me.ctlOrganisme.Location = New System.Drawing.Point(6, 6)
    Me.ctlOrganisme.MinimumSize = New System.Drawing.Size(103, 20)
    Me.ctlOrganisme.Name = "ctlOrganisme"
    Me.ctlOrganisme.Size = New System.Drawing.Size(147, 22)
    Me.ctlOrganisme.TabIndex = 10
    '
    'Btn_Ajouter
    '
    Me.Btn_Ajouter.Location = New System.Drawing.Point(217, 60)
    Me.Btn_Ajouter.Name = "Btn_Ajouter"
    Me.Btn_Ajouter.Size = New System.Drawing.Size(114, 25)
    Me.Btn_Ajouter.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
    Me.Btn_Ajouter.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
    Me.Btn_Ajouter.TabIndex = 8
    Me.Btn_Ajouter.Values.DropDownArrowColor = System.Drawing.Color.Empty
    Me.Btn_Ajouter.Values.Image = CType(resources.GetObject("Btn_Ajouter.Values.Image"), System.Drawing.Image)
    Me.Btn_Ajouter.Values.Text = "Ajouter à la liste"
    '
    'Btn_Supprimer
    '
    Me.Btn_Supprimer.Location = New System.Drawing.Point(341, 60)
    Me.Btn_Supprimer.Name = "Btn_Supprimer"
    Me.Btn_Supprimer.Size = New System.Drawing.Size(179, 25)
    Me.Btn_Supprimer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
    Me.Btn_Supprimer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
    Me.Btn_Supprimer.TabIndex = 9
    Me.Btn_Supprimer.Values.DropDownArrowColor = System.Drawing.Color.Empty
    Me.Btn_Supprimer.Values.Image = CType(resources.GetObject("Btn_Supprimer.Values.Image"), System.Drawing.Image)
    Me.Btn_Supprimer.Values.Text = "Suppr. élément sélectionné"
    '
    'KryptonGroup2
    '
    Me.KryptonGroup2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.KryptonGroup2.Location = New System.Drawing.Point(0, 105)
    Me.KryptonGroup2.Name = "KryptonGroup2"
    '
    'KryptonGroup2.Panel
    '
    Me.KryptonGroup2.Panel.Controls.Add(Me.KryptonLabel1)
    Me.KryptonGroup2.Panel.Controls.Add(Me.Btn_Fermer)
    Me.KryptonGroup2.Panel.Controls.Add(Me.Grid_Eleveur)
    Me.KryptonGroup2.Panel.Controls.Add(Me.MultiSel_Liste)
    Me.KryptonGroup2.Panel.Controls.Add(Me.Btn_Print)
    Me.KryptonGroup2.Panel.Controls.Add(Me.Ck_SuiviReponse)
    Me.KryptonGroup2.Size = New System.Drawing.Size(564, 304)
    Me.KryptonGroup2.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
          Or Krypton.Toolkit.PaletteDrawBorders.Left) _
          Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
    Me.KryptonGroup2.StateCommon.Border.Rounding = 7.0!
    Me.KryptonGroup2.TabIndex = 1
    '
    'KryptonLabel1
    '
    Me.KryptonLabel1.LabelStyle = Krypton.Toolkit.LabelStyle.SuperTip
    Me.KryptonLabel1.Location = New System.Drawing.Point(6, 4)
    Me.KryptonLabel1.Name = "KryptonLabel1"
    Me.KryptonLabel1.Size = New System.Drawing.Size(243, 29)
    Me.KryptonLabel1.TabIndex = 0
    Me.KryptonLabel1.Values.Text = "Liste des éléments à éditer"
    '
    'Btn_Fermer
    '
    Me.Btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Btn_Fermer.Location = New System.Drawing.Point(475, 263)
    Me.Btn_Fermer.Name = "Btn_Fermer"
    Me.Btn_Fermer.Size = New System.Drawing.Size(76, 25)
    Me.Btn_Fermer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
    Me.Btn_Fermer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
    Me.Btn_Fermer.TabIndex = 5
    Me.Btn_Fermer.Values.DropDownArrowColor = System.Drawing.Color.Empty
    Me.Btn_Fermer.Values.Image = CType(resources.GetObject("Btn_Fermer.Values.Image"), System.Drawing.Image)
    Me.Btn_Fermer.Values.Text = "Fermer"
    '
    'MultiSel_Liste
    '
    Me.MultiSel_Liste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.MultiSel_Liste.Location = New System.Drawing.Point(6, 262)
    Me.MultiSel_Liste.MaximumSize = New System.Drawing.Size(50, 27)
    Me.MultiSel_Liste.MinimumSize = New System.Drawing.Size(50, 27)
    Me.MultiSel_Liste.Name = "MultiSel_Liste"
    Me.MultiSel_Liste.Size = New System.Drawing.Size(50, 27)
    Me.MultiSel_Liste.TabIndex = 2
    '
    'Btn_Print
    '
    Me.Btn_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Btn_Print.Location = New System.Drawing.Point(354, 263)
    Me.Btn_Print.Name = "Btn_Print"
    Me.Btn_Print.Size = New System.Drawing.Size(115, 25)
    Me.Btn_Print.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
    Me.Btn_Print.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
    Me.Btn_Print.TabIndex = 4
    Me.Btn_Print.Values.DropDownArrowColor = System.Drawing.Color.Empty
    Me.Btn_Print.Values.Image = CType(resources.GetObject("Btn_Print.Values.Image"), System.Drawing.Image)
    Me.Btn_Print.Values.Text = "Lancer l'édition"
    '
    'Ck_SuiviReponse
    '
    Me.Ck_SuiviReponse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Ck_SuiviReponse.AutoSize = False
    Me.Ck_SuiviReponse.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
    Me.Ck_SuiviReponse.Location = New System.Drawing.Point(62, 256)
    Me.Ck_SuiviReponse.Name = "Ck_SuiviReponse"
    Me.Ck_SuiviReponse.Size = New System.Drawing.Size(277, 39)
    Me.Ck_SuiviReponse.TabIndex = 3
    Me.Ck_SuiviReponse.Values.Text = "Assurer le suivi des éléments de cette " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "édition qui supportent cette fonction" & _
        "nalité"
    '
    'EditionPonctuelle
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(564, 442)
    Me.Controls.Add(Me.KryptonGroup2)
    Me.Controls.Add(Me.KryptonGroup1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "EditionPonctuelle"
    Me.ShowStatusStrip = True
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Editions IPG - Edition ponctuelle"
    Me.Controls.SetChildIndex(Me.KryptonGroup1, 0)
    Me.Controls.SetChildIndex(Me.KryptonGroup2, 0)
    CType(Me.Combo_Document, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dBind_Courrier, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctlTiers, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Grid_Eleveur, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dBind_Elements, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.KryptonGroup1.Panel.ResumeLayout(False)
    Me.KryptonGroup1.Panel.PerformLayout()
    CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctlAnnee, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctlOrganisme, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.KryptonGroup2.Panel.ResumeLayout(False)
    Me.KryptonGroup2.Panel.PerformLayout()
    CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MultiSel_Liste, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Lbl_Tiers As Krypton.Toolkit.KryptonLabel
  Friend WithEvents Grid_Eleveur As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
  Friend WithEvents dBind_Courrier As System.Windows.Forms.BindingSource
  Friend WithEvents ctlTiers As Lordaren.Winforms.KryptonToolkit.Controls.TiersSelector
  Friend WithEvents Combo_Document As Krypton.Toolkit.KryptonComboBox
  Friend WithEvents Lbl_Document As Krypton.Toolkit.KryptonLabel
  Friend WithEvents dBind_Elements As System.Windows.Forms.BindingSource
  Friend WithEvents KryptonGroup1 As Krypton.Toolkit.KryptonGroup
  Friend WithEvents KryptonGroup2 As Krypton.Toolkit.KryptonGroup
  Friend WithEvents Btn_Fermer As Krypton.Toolkit.KryptonButton
  Friend WithEvents MultiSel_Liste As GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect
  Friend WithEvents Btn_Print As Krypton.Toolkit.KryptonButton
  Friend WithEvents Ck_SuiviReponse As Krypton.Toolkit.KryptonCheckBox
  Friend WithEvents Btn_Supprimer As Krypton.Toolkit.KryptonButton
  Friend WithEvents Btn_Ajouter As Krypton.Toolkit.KryptonButton
  Friend WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
  Friend WithEvents ctlOrganisme As Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector
  Friend WithEvents ctlAnnee As GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector
  Friend WithEvents Col_Selected As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Col_NumCheptel As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Nom As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Commune As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
