Namespace Forms.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MajUser
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MajUser))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtPrenom = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.dBindUser = New System.Windows.Forms.BindingSource(Me.components)
        Me.KryptonGroup3 = New Krypton.Toolkit.KryptonGroup()
        Me.txtIdentifiantOctagri = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.lblIdUser = New Krypton.Toolkit.KryptonLabel()
        Me.txtCourriel = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.txtDomaine = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.txtNomCourt = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.ckActive = New Krypton.Toolkit.KryptonCheckBox()
        Me.txtNom = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.txtAuthentificationWindows = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.KryptonLabel3 = New Krypton.Toolkit.KryptonLabel()
        Me.btnAnnuler = New Krypton.Toolkit.KryptonButton()
        Me.btnEnregistrer = New Krypton.Toolkit.KryptonButton()
        Me.KryptonGroup1 = New Krypton.Toolkit.KryptonGroup()
        Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel()
        Me.dGrid_Organismes = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        Me.col_Selected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.col_LibelleLong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dBindOrganismes = New System.Windows.Forms.BindingSource(Me.components)
        Me.ctlOrganismePrinc = New Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector()
        Me.KryptonLabel2 = New Krypton.Toolkit.KryptonLabel()
        CType(Me.txtPrenom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBindUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup3.Panel.SuspendLayout()
        CType(Me.txtIdentifiantOctagri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCourriel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDomaine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomCourt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAuthentificationWindows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        CType(Me.dGrid_Organismes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBindOrganismes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlOrganismePrinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPrenom
        '
        Me.txtPrenom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrenom.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtPrenom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Prenom", True))
        Me.txtPrenom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrenom.LabelText = "Prénom"
        Me.txtPrenom.Location = New System.Drawing.Point(451, 33)
        Me.txtPrenom.MaxLength = 30
        Me.txtPrenom.Name = "txtPrenom"
        Me.txtPrenom.Size = New System.Drawing.Size(289, 22)
        Me.txtPrenom.TabIndex = 4
        Me.txtPrenom.TextBackColor = System.Drawing.Color.Empty
        '
        'dBindUser
        '
        Me.dBindUser.DataSource = GetType(Lordaren.Progs.Objets.Security.RegisteredUser)
        '
        'KryptonGroup3
        '
        Me.KryptonGroup3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup3.Location = New System.Drawing.Point(0, 86)
        Me.KryptonGroup3.Name = "KryptonGroup3"
        '
        'KryptonGroup3.Panel
        '
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtIdentifiantOctagri)
        Me.KryptonGroup3.Panel.Controls.Add(Me.lblIdUser)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtCourriel)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtDomaine)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtNomCourt)
        Me.KryptonGroup3.Panel.Controls.Add(Me.ckActive)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtNom)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtAuthentificationWindows)
        Me.KryptonGroup3.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroup3.Panel.Controls.Add(Me.txtPrenom)
        Me.KryptonGroup3.Size = New System.Drawing.Size(753, 125)
        Me.KryptonGroup3.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonGroup3.StateCommon.Border.Rounding = 7.0!
        Me.KryptonGroup3.TabIndex = 0
        '
        'txtIdentifiantOctagri
        '
        Me.txtIdentifiantOctagri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdentifiantOctagri.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtIdentifiantOctagri.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtIdentifiantOctagri.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "IdentifiantOctagri", True))
        Me.txtIdentifiantOctagri.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentifiantOctagri.LabelText = "Identifiant OCTAGRI"
        Me.txtIdentifiantOctagri.Location = New System.Drawing.Point(406, 92)
        Me.txtIdentifiantOctagri.MaxLength = 100
        Me.txtIdentifiantOctagri.Name = "txtIdentifiantOctagri"
        Me.txtIdentifiantOctagri.Size = New System.Drawing.Size(257, 22)
        Me.txtIdentifiantOctagri.TabIndex = 8
        Me.txtIdentifiantOctagri.TextBackColor = System.Drawing.Color.Empty
        '
        'lblIdUser
        '
        Me.lblIdUser.Location = New System.Drawing.Point(678, 3)
        Me.lblIdUser.Name = "lblIdUser"
        Me.lblIdUser.Size = New System.Drawing.Size(59, 20)
        Me.lblIdUser.TabIndex = 1
        Me.lblIdUser.Values.Text = "ID : 1554"
        '
        'txtCourriel
        '
        Me.txtCourriel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCourriel.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtCourriel.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtCourriel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Courriel", True))
        Me.txtCourriel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCourriel.LabelText = "Courriel"
        Me.txtCourriel.Location = New System.Drawing.Point(9, 92)
        Me.txtCourriel.MaxLength = 100
        Me.txtCourriel.Name = "txtCourriel"
        Me.txtCourriel.Size = New System.Drawing.Size(390, 22)
        Me.txtCourriel.TabIndex = 7
        Me.txtCourriel.TextBackColor = System.Drawing.Color.Empty
        '
        'txtDomaine
        '
        Me.txtDomaine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDomaine.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtDomaine.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Domaine", True))
        Me.txtDomaine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomaine.LabelText = "Domaine"
        Me.txtDomaine.Location = New System.Drawing.Point(9, 62)
        Me.txtDomaine.MaxLength = 20
        Me.txtDomaine.Name = "txtDomaine"
        Me.txtDomaine.Size = New System.Drawing.Size(256, 22)
        Me.txtDomaine.TabIndex = 5
        Me.txtDomaine.TextBackColor = System.Drawing.Color.Empty
        '
        'txtNomCourt
        '
        Me.txtNomCourt.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtNomCourt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomCourt.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "NomCourt", True))
        Me.txtNomCourt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomCourt.LabelText = "Nom Court"
        Me.txtNomCourt.Location = New System.Drawing.Point(9, 33)
        Me.txtNomCourt.MaxLength = 10
        Me.txtNomCourt.Name = "txtNomCourt"
        Me.txtNomCourt.Size = New System.Drawing.Size(195, 22)
        Me.txtNomCourt.TabIndex = 2
        Me.txtNomCourt.TextBackColor = System.Drawing.Color.Empty
        '
        'ckActive
        '
        Me.ckActive.AutoSize = False
        Me.ckActive.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindUser, "Active", True))
        Me.ckActive.Location = New System.Drawing.Point(672, 94)
        Me.ckActive.Name = "ckActive"
        Me.ckActive.Size = New System.Drawing.Size(71, 19)
        Me.ckActive.TabIndex = 9
        Me.ckActive.Values.Text = "Est actif"
        '
        'txtNom
        '
        Me.txtNom.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtNom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Nom", True))
        Me.txtNom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNom.LabelText = "Nom"
        Me.txtNom.Location = New System.Drawing.Point(210, 33)
        Me.txtNom.MaxLength = 30
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(235, 22)
        Me.txtNom.TabIndex = 3
        Me.txtNom.TextBackColor = System.Drawing.Color.Empty
        '
        'txtAuthentificationWindows
        '
        Me.txtAuthentificationWindows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthentificationWindows.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.txtAuthentificationWindows.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAuthentificationWindows.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "WindowsIdentity", True))
        Me.txtAuthentificationWindows.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthentificationWindows.LabelText = "Authentification Windows"
        Me.txtAuthentificationWindows.Location = New System.Drawing.Point(265, 62)
        Me.txtAuthentificationWindows.MaxLength = 50
        Me.txtAuthentificationWindows.Name = "txtAuthentificationWindows"
        Me.txtAuthentificationWindows.Size = New System.Drawing.Size(475, 22)
        Me.txtAuthentificationWindows.TabIndex = 6
        Me.txtAuthentificationWindows.TextBackColor = System.Drawing.Color.Empty
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel3.Location = New System.Drawing.Point(3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(282, 29)
        Me.KryptonLabel3.TabIndex = 0
        Me.KryptonLabel3.Values.Text = "Caractéristiques de l'utilisateur"
        '
        'btnAnnuler
        '
        Me.btnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnuler.Location = New System.Drawing.Point(393, 496)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(172, 25)
        Me.btnAnnuler.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnAnnuler.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnAnnuler.TabIndex = 3
        Me.btnAnnuler.Values.DropDownArrowColor = System.Drawing.Color.Empty
        Me.btnAnnuler.Values.Image = CType(resources.GetObject("btnAnnuler.Values.Image"), System.Drawing.Image)
        Me.btnAnnuler.Values.Text = "Annuler les modifications"
        '
        'btnEnregistrer
        '
        Me.btnEnregistrer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnregistrer.Location = New System.Drawing.Point(571, 496)
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.Size = New System.Drawing.Size(182, 25)
        Me.btnEnregistrer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnEnregistrer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnEnregistrer.TabIndex = 2
        Me.btnEnregistrer.Values.DropDownArrowColor = System.Drawing.Color.Empty
        Me.btnEnregistrer.Values.Image = CType(resources.GetObject("btnEnregistrer.Values.Image"), System.Drawing.Image)
        Me.btnEnregistrer.Values.Text = "Enregistrer les modifications"
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 217)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.dGrid_Organismes)
        Me.KryptonGroup1.Panel.Controls.Add(Me.ctlOrganismePrinc)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroup1.Size = New System.Drawing.Size(753, 273)
        Me.KryptonGroup1.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonGroup1.StateCommon.Border.Rounding = 7.0!
        Me.KryptonGroup1.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(4, 57)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(350, 29)
        Me.KryptonLabel1.TabIndex = 2
        Me.KryptonLabel1.Values.Text = "Organismes auquel l'utilisateur a accès"
        '
        'dGrid_Organismes
        '
        Me.dGrid_Organismes.AllowUserToAddRows = False
        Me.dGrid_Organismes.AllowUserToDeleteRows = False
        Me.dGrid_Organismes.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.dGrid_Organismes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dGrid_Organismes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dGrid_Organismes.AutoGenerateColumns = False
        Me.dGrid_Organismes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGrid_Organismes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_Selected, Me.col_LibelleLong})
        Me.dGrid_Organismes.DataSource = Me.dBindOrganismes
        Me.dGrid_Organismes.DisableContextMenu = False
        Me.dGrid_Organismes.DisableTopLeftMenu = False
        Me.dGrid_Organismes.Location = New System.Drawing.Point(10, 87)
        Me.dGrid_Organismes.MultiSelect = False
        Me.dGrid_Organismes.Name = "dGrid_Organismes"
        Me.dGrid_Organismes.RowHeadersWidth = 20
        Me.dGrid_Organismes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGrid_Organismes.Size = New System.Drawing.Size(732, 175)
        Me.dGrid_Organismes.TabIndex = 3
        '
        'col_Selected
        '
        Me.col_Selected.DataPropertyName = "Selected"
        Me.col_Selected.HeaderText = "*"
        Me.col_Selected.Name = "col_Selected"
        Me.col_Selected.Width = 20
        '
        'col_LibelleLong
        '
        Me.col_LibelleLong.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.col_LibelleLong.DataPropertyName = "LibelleLong"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col_LibelleLong.DefaultCellStyle = DataGridViewCellStyle2
        Me.col_LibelleLong.HeaderText = "Nom de l'organisme"
        Me.col_LibelleLong.Name = "col_LibelleLong"
        Me.col_LibelleLong.ReadOnly = True
        '
        'dBindOrganismes
        '
        Me.dBindOrganismes.DataSource = GetType(Lordaren.InterServices.Objets.Organisme)
        '
        'ctlOrganismePrinc
        '
        Me.ctlOrganismePrinc.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LabelControlGroup
        Me.ctlOrganismePrinc.DataBindings.Add(New System.Windows.Forms.Binding("Organisme", Me.dBindUser, "Organisme", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ctlOrganismePrinc.DisplayMode = Lordaren.Winforms.KryptonToolkit.Controls.CtlOrganismeDisplayMode.LibelleLong
        Me.ctlOrganismePrinc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlOrganismePrinc.LoadMode = Lordaren.Winforms.KryptonToolkit.Controls.CtlOrganismeLoadMode.ToutOrganismeSaufExterne
        Me.ctlOrganismePrinc.Location = New System.Drawing.Point(6, 33)
        Me.ctlOrganismePrinc.Name = "ctlOrganismePrinc"
        Me.ctlOrganismePrinc.Size = New System.Drawing.Size(729, 22)
        Me.ctlOrganismePrinc.TabIndex = 1
        Me.ctlOrganismePrinc.Titre = "Organisme principal"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel2.Location = New System.Drawing.Point(3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(274, 29)
        Me.KryptonLabel2.TabIndex = 0
        Me.KryptonLabel2.Values.Text = "Appartenance à un organisme"
        '
        'MajUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BanniereImage = CType(resources.GetObject("$this.BanniereImage"), System.Drawing.Image)
        Me.BanniereTexte = "Cet écran permet de mettre à jour les données d'un utilisateur."
        Me.BanniereTitre = "Mise à jour d'un utilisateur"
        Me.ClientSize = New System.Drawing.Size(753, 551)
        Me.Controls.Add(Me.KryptonGroup1)
        Me.Controls.Add(Me.KryptonGroup3)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(761, 585)
        Me.Name = "MajUser"
        Me.ShowBanniere = True
        Me.ShowSizeGrip = False
        Me.ShowStatusStrip = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mise à jour d'un utilisateur"
        Me.Controls.SetChildIndex(Me.btnAnnuler, 0)
        Me.Controls.SetChildIndex(Me.btnEnregistrer, 0)
        Me.Controls.SetChildIndex(Me.KryptonGroup3, 0)
        Me.Controls.SetChildIndex(Me.KryptonGroup1, 0)
        CType(Me.txtPrenom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBindUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup3.Panel.ResumeLayout(False)
        Me.KryptonGroup3.Panel.PerformLayout()
        CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdentifiantOctagri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCourriel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDomaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomCourt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAuthentificationWindows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGrid_Organismes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBindOrganismes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlOrganismePrinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dBindUser As System.Windows.Forms.BindingSource
    Friend WithEvents txtPrenom As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents KryptonGroup3 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel3 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents btnAnnuler As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnEnregistrer As Krypton.Toolkit.KryptonButton
    Friend WithEvents txtAuthentificationWindows As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents txtNom As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents ckActive As Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtDomaine As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents txtNomCourt As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents txtCourriel As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents lblIdUser As Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroup1 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel2 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents ctlOrganismePrinc As Lordaren.Winforms.KryptonToolkit.Controls.OrganismeSelector
    Friend WithEvents dBindOrganismes As System.Windows.Forms.BindingSource
    Friend WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents dGrid_Organismes As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents col_Selected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents col_LibelleLong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtIdentifiantOctagri As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
End Class
End Namespace
