Namespace Forms.Editions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BaseEditionMasse
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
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
    <Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(BaseEditionMasse))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.ctlOrganisme = New Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector()
        Me.cmbDocument = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox()
        Me.txtNumMaxElev = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledDecimalTextBox()
        Me.Pan_ElevageTypeCheptel = New Krypton.Toolkit.KryptonPanel()
        Me.Lbl_CatElev = New Krypton.Toolkit.KryptonLabel()
        Me.ckElevCPLV = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckElevHCP = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckElevCPV = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckElevCPL = New Krypton.Toolkit.KryptonCheckBox()
        Me.btnPrint = New Krypton.Toolkit.KryptonButton()
        Me.ckSuiviReponse = New Krypton.Toolkit.KryptonCheckBox()
        Me.Grid_Eleveur = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        Me.Col_Selected = New DataGridViewCheckBoxColumn()
        Me.Col_NumTiers = New DataGridViewTextBoxColumn()
        Me.Col_Nom = New DataGridViewTextBoxColumn()
        Me.Col_Commune = New DataGridViewTextBoxColumn()
        Me.dBind_Elements = New BindingSource(Me.components)
        Me.GrpboxListe = New Krypton.Toolkit.KryptonGroup()
        Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel()
        Me.btnFermer = New Krypton.Toolkit.KryptonButton()
        Me.MultiSel_Liste = New GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect()
        Me.btnRechercher = New Krypton.Toolkit.KryptonButton()
        Me.GrpboxSelection = New Krypton.Toolkit.KryptonGroup()
        Me.ctlDepartement = New Lordaren.Winforms.KryptonToolkit.Controls.DepartementSelector()
        Me.ctlAnnee = New GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector()
        CType(Me.ctlOrganisme, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDocument, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumMaxElev, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pan_ElevageTypeCheptel, ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_ElevageTypeCheptel.SuspendLayout()
        CType(Me.Grid_Eleveur, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBind_Elements, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpboxListe, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpboxListe.Panel, ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpboxListe.Panel.SuspendLayout()
        CType(Me.MultiSel_Liste, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpboxSelection, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpboxSelection.Panel, ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpboxSelection.Panel.SuspendLayout()
        CType(Me.ctlDepartement, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlAnnee, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctlOrganisme
        '
        Me.ctlOrganisme.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Palette
        Me.ctlOrganisme.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.ctlOrganisme.LoadMode = Lordaren.Winforms.KryptonToolkit.Controls.CtlOrganismeLoadMode.UtiliserContexteSecurite
        Me.ctlOrganisme.Location = New Point(3, 10)
        Me.ctlOrganisme.MinimumSize = New Size(103, 20)
        Me.ctlOrganisme.Name = "ctlOrganisme"
        Me.ctlOrganisme.Size = New Size(140, 22)
        Me.ctlOrganisme.TabIndex = 0
        '
        'cmbDocument
        '
        Me.cmbDocument.Anchor = CType(((AnchorStyles.Bottom Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.cmbDocument.BackColor = Color.White
        Me.cmbDocument.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Palette
        Me.cmbDocument.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDocument.Location = New Point(12, 43)
        Me.cmbDocument.Name = "cmbDocument"
        Me.cmbDocument.Size = New Size(667, 22)
        Me.cmbDocument.TabIndex = 8
        Me.cmbDocument.Titre = "Courrier"
        '
        'txtNumMaxElev
        '
        Me.txtNumMaxElev.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Palette
        Me.txtNumMaxElev.ContentBackColor = Color.Empty
        Me.txtNumMaxElev.ErrorContentBackColor = Color.LightSalmon
        Me.txtNumMaxElev.ErrorTextColor = Color.Red
        Me.txtNumMaxElev.Font = New Font("Arial", 8.25!)
        Me.txtNumMaxElev.LabelText = "Nb max."
        Me.txtNumMaxElev.Location = New Point(248, 10)
        Me.txtNumMaxElev.Margin = New Padding(0)
        Me.txtNumMaxElev.MaximumValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtNumMaxElev.MaxLength = 4
        Me.txtNumMaxElev.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNumMaxElev.Name = "txtNumMaxElev"
        Me.txtNumMaxElev.Size = New Size(96, 23)
        Me.txtNumMaxElev.TabIndex = 3
        Me.txtNumMaxElev.TextColor = Color.Empty
        Me.txtNumMaxElev.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Pan_ElevageTypeCheptel
        '
        Me.Pan_ElevageTypeCheptel.Controls.Add(Me.Lbl_CatElev)
        Me.Pan_ElevageTypeCheptel.Controls.Add(Me.ckElevCPLV)
        Me.Pan_ElevageTypeCheptel.Controls.Add(Me.ckElevHCP)
        Me.Pan_ElevageTypeCheptel.Controls.Add(Me.ckElevCPV)
        Me.Pan_ElevageTypeCheptel.Controls.Add(Me.ckElevCPL)
        Me.Pan_ElevageTypeCheptel.Location = New Point(474, 10)
        Me.Pan_ElevageTypeCheptel.Name = "Pan_ElevageTypeCheptel"
        Me.Pan_ElevageTypeCheptel.PanelBackStyle = CType(19, Krypton.Toolkit.PaletteBackStyle)
        Me.Pan_ElevageTypeCheptel.Size = New Size(283, 23)
        Me.Pan_ElevageTypeCheptel.TabIndex = 6
        '
        'Lbl_CatElev
        '
        Me.Lbl_CatElev.Location = New Point(3, 3)
        Me.Lbl_CatElev.Name = "Lbl_CatElev"
        Me.Lbl_CatElev.Size = New Size(69, 20)
        Me.Lbl_CatElev.TabIndex = 0
        Me.Lbl_CatElev.Values.Text = "Catégorie :"
        '
        'ckElevCPLV
        '
        Me.ckElevCPLV.Checked = True
        Me.ckElevCPLV.CheckState = CheckState.Checked
        Me.ckElevCPLV.Location = New Point(236, 3)
        Me.ckElevCPLV.Name = "ckElevCPLV"
        Me.ckElevCPLV.Size = New Size(52, 20)
        Me.ckElevCPLV.TabIndex = 4
        Me.ckElevCPLV.Values.Text = "CPLV"
        '
        'ckElevHCP
        '
        Me.ckElevHCP.Checked = True
        Me.ckElevHCP.CheckState = CheckState.Checked
        Me.ckElevHCP.Location = New Point(77, 3)
        Me.ckElevHCP.Name = "ckElevHCP"
        Me.ckElevHCP.Size = New Size(47, 20)
        Me.ckElevHCP.TabIndex = 1
        Me.ckElevHCP.Values.Text = "HCP"
        '
        'ckElevCPV
        '
        Me.ckElevCPV.Checked = True
        Me.ckElevCPV.CheckState = CheckState.Checked
        Me.ckElevCPV.Location = New Point(183, 3)
        Me.ckElevCPV.Name = "ckElevCPV"
        Me.ckElevCPV.Size = New Size(46, 20)
        Me.ckElevCPV.TabIndex = 3
        Me.ckElevCPV.Values.Text = "CPV"
        '
        'ckElevCPL
        '
        Me.ckElevCPL.Checked = True
        Me.ckElevCPL.CheckState = CheckState.Checked
        Me.ckElevCPL.Location = New Point(131, 3)
        Me.ckElevCPL.Name = "ckElevCPL"
        Me.ckElevCPL.Size = New Size(44, 20)
        Me.ckElevCPL.TabIndex = 2
        Me.ckElevCPL.Values.Text = "CPL"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnPrint.Location = New Point(565, 332)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New Size(120, 25)
        Me.btnPrint.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnPrint.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Values.DropDownArrowColor = Color.Empty
        Me.btnPrint.Values.Image = CType(resources.GetObject("btnPrint.Values.Image"), Image)
        Me.btnPrint.Values.Text = "Lancer l'édition"
        '
        'ckSuiviReponse
        '
        Me.ckSuiviReponse.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.ckSuiviReponse.Location = New Point(77, 334)
        Me.ckSuiviReponse.Name = "ckSuiviReponse"
        Me.ckSuiviReponse.Size = New Size(462, 20)
        Me.ckSuiviReponse.TabIndex = 3
        Me.ckSuiviReponse.Values.Text = "Assurer le suivi des éléments de cette édition qui supportent cette fonctionnalité" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Grid_Eleveur
        '
        Me.Grid_Eleveur.AllowUserToAddRows = False
        Me.Grid_Eleveur.AllowUserToDeleteRows = False
        Me.Grid_Eleveur.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.White
        DataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = Color.White
        Me.Grid_Eleveur.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid_Eleveur.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.Grid_Eleveur.AutoGenerateColumns = False
        Me.Grid_Eleveur.BorderStyle = BorderStyle.None
        Me.Grid_Eleveur.Columns.AddRange(New DataGridViewColumn() {Me.Col_Selected, Me.Col_NumTiers, Me.Col_Nom, Me.Col_Commune})
        Me.Grid_Eleveur.DataSource = Me.dBind_Elements
        Me.Grid_Eleveur.DisableContextMenu = False
        Me.Grid_Eleveur.DisableTopLeftMenu = False
        Me.Grid_Eleveur.Location = New Point(3, 46)
        Me.Grid_Eleveur.MultiSelect = False
        Me.Grid_Eleveur.Name = "Grid_Eleveur"
        Me.Grid_Eleveur.RowHeadersVisible = False
        Me.Grid_Eleveur.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Eleveur.Size = New Size(773, 273)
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
        'Col_NumTiers
        '
        Me.Col_NumTiers.DataPropertyName = "IdentifiantTiers"
        Me.Col_NumTiers.HeaderText = "N° tiers"
        Me.Col_NumTiers.Name = "Col_NumTiers"
        Me.Col_NumTiers.ReadOnly = True
        '
        'Col_Nom
        '
        Me.Col_Nom.DataPropertyName = "DenominationTiers"
        Me.Col_Nom.FillWeight = 210.0!
        Me.Col_Nom.HeaderText = "Nom"
        Me.Col_Nom.Name = "Col_Nom"
        Me.Col_Nom.ReadOnly = True
        Me.Col_Nom.Width = 210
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
        Me.dBind_Elements.DataSource = GetType(GallaTor.UI.Core.ITiersInformation)
        '
        'GrpboxListe
        '
        Me.GrpboxListe.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.GrpboxListe.Location = New Point(0, 90)
        Me.GrpboxListe.Name = "GrpboxListe"
        '
        'GrpboxListe.Panel
        '
        Me.GrpboxListe.Panel.Controls.Add(Me.KryptonLabel1)
        Me.GrpboxListe.Panel.Controls.Add(Me.btnFermer)
        Me.GrpboxListe.Panel.Controls.Add(Me.btnPrint)
        Me.GrpboxListe.Panel.Controls.Add(Me.MultiSel_Liste)
        Me.GrpboxListe.Panel.Controls.Add(Me.ckSuiviReponse)
        Me.GrpboxListe.Panel.Controls.Add(Me.Grid_Eleveur)
        Me.GrpboxListe.Size = New Size(788, 374)
        Me.GrpboxListe.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.GrpboxListe.StateCommon.Border.Rounding = 7.0!
        Me.GrpboxListe.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = CType(4, Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel1.Location = New Point(3, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New Size(243, 29)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Liste des éléments à éditer"
        '
        'btnFermer
        '
        Me.btnFermer.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnFermer.Location = New Point(700, 332)
        Me.btnFermer.Name = "btnFermer"
        Me.btnFermer.Size = New Size(76, 25)
        Me.btnFermer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnFermer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnFermer.TabIndex = 5
        Me.btnFermer.Values.DropDownArrowColor = Color.Empty
        Me.btnFermer.Values.Image = CType(resources.GetObject("btnFermer.Values.Image"), Image)
        Me.btnFermer.Values.Text = "Fermer"
        '
        'MultiSel_Liste
        '
        Me.MultiSel_Liste.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.MultiSel_Liste.Location = New Point(12, 331)
        Me.MultiSel_Liste.MaximumSize = New Size(50, 27)
        Me.MultiSel_Liste.MinimumSize = New Size(50, 27)
        Me.MultiSel_Liste.Name = "MultiSel_Liste"
        Me.MultiSel_Liste.Size = New Size(50, 27)
        Me.MultiSel_Liste.TabIndex = 2
        '
        'btnRechercher
        '
        Me.btnRechercher.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnRechercher.Location = New Point(687, 41)
        Me.btnRechercher.Name = "btnRechercher"
        Me.btnRechercher.Size = New Size(92, 25)
        Me.btnRechercher.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnRechercher.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnRechercher.TabIndex = 9
        Me.btnRechercher.Values.DropDownArrowColor = Color.Empty
        Me.btnRechercher.Values.Image = CType(resources.GetObject("btnRechercher.Values.Image"), Image)
        Me.btnRechercher.Values.Text = "Rechercher"
        '
        'GrpboxSelection
        '
        Me.GrpboxSelection.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.GrpboxSelection.Location = New Point(0, 4)
        Me.GrpboxSelection.Name = "GrpboxSelection"
        '
        'GrpboxSelection.Panel
        '
        Me.GrpboxSelection.Panel.Controls.Add(Me.ctlDepartement)
        Me.GrpboxSelection.Panel.Controls.Add(Me.ctlAnnee)
        Me.GrpboxSelection.Panel.Controls.Add(Me.ctlOrganisme)
        Me.GrpboxSelection.Panel.Controls.Add(Me.cmbDocument)
        Me.GrpboxSelection.Panel.Controls.Add(Me.Pan_ElevageTypeCheptel)
        Me.GrpboxSelection.Panel.Controls.Add(Me.btnRechercher)
        Me.GrpboxSelection.Panel.Controls.Add(Me.txtNumMaxElev)
        Me.GrpboxSelection.Size = New Size(788, 80)
        Me.GrpboxSelection.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.GrpboxSelection.StateCommon.Border.Rounding = 7.0!
        Me.GrpboxSelection.TabIndex = 0
        '
        'ctlDepartement
        '
        Me.ctlDepartement.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Palette
        Me.ctlDepartement.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.ctlDepartement.Location = New Point(351, 11)
        Me.ctlDepartement.Name = "ctlDepartement"
        Me.ctlDepartement.Size = New Size(120, 22)
        Me.ctlDepartement.TabIndex = 10
        Me.ctlDepartement.Titre = "Dept."
        '
        'ctlAnnee
        '
        Me.ctlAnnee.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.Palette
        Me.ctlAnnee.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.ctlAnnee.Location = New Point(143, 11)
        Me.ctlAnnee.Name = "ctlAnnee"
        Me.ctlAnnee.Size = New Size(98, 22)
        Me.ctlAnnee.TabIndex = 1
        '
        'EditionMasse
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = SystemColors.Control
        Me.ClientSize = New Size(788, 496)
        Me.Controls.Add(Me.GrpboxSelection)
        Me.Controls.Add(Me.GrpboxListe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Name = "EditionMasse"
        Me.ShowStatusStrip = True
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Editions IPG - Edition de masse"
        Me.Controls.SetChildIndex(Me.GrpboxListe, 0)
        Me.Controls.SetChildIndex(Me.GrpboxSelection, 0)
        CType(Me.ctlOrganisme, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDocument, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumMaxElev, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pan_ElevageTypeCheptel, ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_ElevageTypeCheptel.ResumeLayout(False)
        Me.Pan_ElevageTypeCheptel.PerformLayout()
        CType(Me.Grid_Eleveur, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBind_Elements, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpboxListe.Panel, ComponentModel.ISupportInitialize).EndInit()
        Me.GrpboxListe.Panel.ResumeLayout(False)
        Me.GrpboxListe.Panel.PerformLayout()
        CType(Me.GrpboxListe, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MultiSel_Liste, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpboxSelection.Panel, ComponentModel.ISupportInitialize).EndInit()
        Me.GrpboxSelection.Panel.ResumeLayout(False)
        CType(Me.GrpboxSelection, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlDepartement, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlAnnee, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtNumMaxElev As GallaTor.Winforms.KryptonToolkit.Controls.LabeledDecimalTextBox
    Friend WithEvents cmbDocument As GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox
    Friend WithEvents Grid_Eleveur As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents Lbl_CatElev As Krypton.Toolkit.KryptonLabel
    Friend WithEvents ckElevCPLV As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ckElevCPV As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ckElevCPL As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ckElevHCP As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Pan_ElevageTypeCheptel As Krypton.Toolkit.KryptonPanel
    Friend WithEvents dBind_Elements As BindingSource
    Friend WithEvents ckSuiviReponse As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents btnPrint As Krypton.Toolkit.KryptonButton
    Friend WithEvents MultiSel_Liste As GallaTor.Winforms.KryptonToolkit.Controls.MultiSelect
    Friend WithEvents btnRechercher As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnFermer As Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents ctlOrganisme As Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector
    Friend WithEvents ctlAnnee As GallaTor.Winforms.KryptonToolkit.Controls.AnneeSelector
    Friend WithEvents ctlDepartement As Lordaren.Winforms.KryptonToolkit.Controls.DepartementSelector

    Protected Friend WithEvents GrpboxListe As Krypton.Toolkit.KryptonGroup
    Friend WithEvents Col_Selected As DataGridViewCheckBoxColumn
    Friend WithEvents Col_NumTiers As DataGridViewTextBoxColumn
    Friend WithEvents Col_Nom As DataGridViewTextBoxColumn
    Friend WithEvents Col_Commune As DataGridViewTextBoxColumn
    Protected Friend WithEvents GrpboxSelection As Krypton.Toolkit.KryptonGroup
End Class
End Namespace
