Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtendedTiersSelector
    Inherits GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtendedTiersSelector))
        Me.panInfoCheptel = New System.Windows.Forms.Panel()
        Me.lblCategorie = New Krypton.Toolkit.KryptonLabel()
        Me.dBindTiers = New System.Windows.Forms.BindingSource(Me.components)
        Me.ckPisciculture = New Krypton.Toolkit.KryptonCheckBox()
        Me.dBindInfoCheptel = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblCat = New Krypton.Toolkit.KryptonLabel()
        Me.ckOvins = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckVolailles = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckPorcins = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckApiculture = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckEquins = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckCaprins = New Krypton.Toolkit.KryptonCheckBox()
        Me.ckBovins = New Krypton.Toolkit.KryptonCheckBox()
        Me.lblCodeOctagri = New Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnRechercher = New Krypton.Toolkit.KryptonButton()
        Me.lblTyTiers = New Krypton.Toolkit.KryptonLabel()
        Me.lblTypeTiers = New Krypton.Toolkit.KryptonLabel()
        Me.Label10 = New Krypton.Toolkit.KryptonLabel()
        Me.Label9 = New Krypton.Toolkit.KryptonLabel()
        Me.lblTelephone2 = New Krypton.Toolkit.KryptonLabel()
        Me.lblFax = New Krypton.Toolkit.KryptonLabel()
        Me.lblTelephone1 = New Krypton.Toolkit.KryptonLabel()
        Me.lblCoordonnees = New Krypton.Toolkit.KryptonWrapLabel()
        Me.lblEleveur = New Krypton.Toolkit.KryptonLabel()
        Me.lblTiers = New Krypton.Toolkit.KryptonLabel()
        Me.KryptonGroup1 = New Krypton.Toolkit.KryptonGroup()
        Me.panCoordonnees = New Krypton.Toolkit.KryptonPanel()
        Me.ctlRechTiers = New Lordaren.Winforms.KryptonToolkit.Controls.TiersSelector()
        Me.panInfoCheptel.SuspendLayout()
        CType(Me.dBindTiers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBindInfoCheptel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        CType(Me.panCoordonnees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panCoordonnees.SuspendLayout()
        CType(Me.ctlRechTiers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panInfoCheptel
        '
        Me.panInfoCheptel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panInfoCheptel.BackColor = System.Drawing.Color.Transparent
        Me.panInfoCheptel.Controls.Add(Me.lblCategorie)
        Me.panInfoCheptel.Controls.Add(Me.ckPisciculture)
        Me.panInfoCheptel.Controls.Add(Me.lblCat)
        Me.panInfoCheptel.Controls.Add(Me.ckOvins)
        Me.panInfoCheptel.Controls.Add(Me.ckVolailles)
        Me.panInfoCheptel.Controls.Add(Me.ckPorcins)
        Me.panInfoCheptel.Controls.Add(Me.ckApiculture)
        Me.panInfoCheptel.Controls.Add(Me.ckEquins)
        Me.panInfoCheptel.Controls.Add(Me.ckCaprins)
        Me.panInfoCheptel.Controls.Add(Me.ckBovins)
        Me.panInfoCheptel.Location = New System.Drawing.Point(578, 39)
        Me.panInfoCheptel.Name = "panInfoCheptel"
        Me.panInfoCheptel.Size = New System.Drawing.Size(154, 107)
        Me.panInfoCheptel.TabIndex = 17
        '
        'lblCategorie
        '
        Me.lblCategorie.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "CategorieCheptelBovin", True))
        Me.lblCategorie.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblCategorie.Location = New System.Drawing.Point(98, 8)
        Me.lblCategorie.Name = "lblCategorie"
        Me.lblCategorie.Size = New System.Drawing.Size(45, 19)
        Me.lblCategorie.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategorie.TabIndex = 11
        Me.lblCategorie.TabStop = False
        '
        'dBindTiers
        '
        Me.dBindTiers.DataSource = GetType(Lordaren.InterServices.Objets.Tiers)
        '
        'ckPisciculture
        '
        Me.ckPisciculture.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifPisciculture", True))
        Me.ckPisciculture.Enabled = False
        Me.ckPisciculture.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckPisciculture.Location = New System.Drawing.Point(76, 84)
        Me.ckPisciculture.Name = "ckPisciculture"
        Me.ckPisciculture.Size = New System.Drawing.Size(81, 16)
        Me.ckPisciculture.TabIndex = 9
        Me.ckPisciculture.TabStop = False
        Me.ckPisciculture.Values.Text = "Pisciculture"
        '
        'dBindInfoCheptel
        '
        Me.dBindInfoCheptel.DataSource = GetType(Lordaren.InterServices.Objets.ICheptelInfo)
        '
        'lblCat
        '
        Me.lblCat.Location = New System.Drawing.Point(55, 8)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(37, 16)
        Me.lblCat.TabIndex = 1
        Me.lblCat.Values.Text = "Cat. : "
        '
        'ckOvins
        '
        Me.ckOvins.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifOvins", True))
        Me.ckOvins.Enabled = False
        Me.ckOvins.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckOvins.Location = New System.Drawing.Point(2, 27)
        Me.ckOvins.Name = "ckOvins"
        Me.ckOvins.Size = New System.Drawing.Size(52, 16)
        Me.ckOvins.TabIndex = 3
        Me.ckOvins.TabStop = False
        Me.ckOvins.Values.Text = "Ovins"
        '
        'ckVolailles
        '
        Me.ckVolailles.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifVolailleLapin", True))
        Me.ckVolailles.Enabled = False
        Me.ckVolailles.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckVolailles.Location = New System.Drawing.Point(2, 65)
        Me.ckVolailles.Name = "ckVolailles"
        Me.ckVolailles.Size = New System.Drawing.Size(109, 16)
        Me.ckVolailles.TabIndex = 7
        Me.ckVolailles.TabStop = False
        Me.ckVolailles.Values.Text = "Volailles - Lapins"
        '
        'ckPorcins
        '
        Me.ckPorcins.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifPorcins", True))
        Me.ckPorcins.Enabled = False
        Me.ckPorcins.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckPorcins.Location = New System.Drawing.Point(2, 46)
        Me.ckPorcins.Name = "ckPorcins"
        Me.ckPorcins.Size = New System.Drawing.Size(61, 16)
        Me.ckPorcins.TabIndex = 5
        Me.ckPorcins.TabStop = False
        Me.ckPorcins.Values.Text = "Porcins"
        '
        'ckApiculture
        '
        Me.ckApiculture.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifApiculture", True))
        Me.ckApiculture.Enabled = False
        Me.ckApiculture.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckApiculture.Location = New System.Drawing.Point(2, 84)
        Me.ckApiculture.Name = "ckApiculture"
        Me.ckApiculture.Size = New System.Drawing.Size(74, 16)
        Me.ckApiculture.TabIndex = 8
        Me.ckApiculture.TabStop = False
        Me.ckApiculture.Values.Text = "Apiculture"
        '
        'ckEquins
        '
        Me.ckEquins.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifEquins", True))
        Me.ckEquins.Enabled = False
        Me.ckEquins.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckEquins.Location = New System.Drawing.Point(82, 46)
        Me.ckEquins.Name = "ckEquins"
        Me.ckEquins.Size = New System.Drawing.Size(58, 16)
        Me.ckEquins.TabIndex = 6
        Me.ckEquins.TabStop = False
        Me.ckEquins.Values.Text = "Equins"
        '
        'ckCaprins
        '
        Me.ckCaprins.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifCaprins", True))
        Me.ckCaprins.Enabled = False
        Me.ckCaprins.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckCaprins.Location = New System.Drawing.Point(82, 27)
        Me.ckCaprins.Name = "ckCaprins"
        Me.ckCaprins.Size = New System.Drawing.Size(62, 16)
        Me.ckCaprins.TabIndex = 4
        Me.ckCaprins.TabStop = False
        Me.ckCaprins.Values.Text = "Caprins"
        '
        'ckBovins
        '
        Me.ckBovins.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.dBindInfoCheptel, "EstActifBovins", True))
        Me.ckBovins.Enabled = False
        Me.ckBovins.LabelStyle = Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ckBovins.Location = New System.Drawing.Point(2, 8)
        Me.ckBovins.Name = "ckBovins"
        Me.ckBovins.Size = New System.Drawing.Size(57, 16)
        Me.ckBovins.TabIndex = 0
        Me.ckBovins.TabStop = False
        Me.ckBovins.Values.Text = "Bovins"
        '
        'lblCodeOctagri
        '
        Me.lblCodeOctagri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCodeOctagri.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "CodeOctagri", True))
        Me.lblCodeOctagri.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblCodeOctagri.Location = New System.Drawing.Point(599, 17)
        Me.lblCodeOctagri.Name = "lblCodeOctagri"
        Me.lblCodeOctagri.Size = New System.Drawing.Size(115, 24)
        Me.lblCodeOctagri.TabIndex = 2
        Me.lblCodeOctagri.TabStop = False
        Me.lblCodeOctagri.Values.Text = "E000000124"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel1.Location = New System.Drawing.Point(579, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(147, 16)
        Me.KryptonLabel1.TabIndex = 10
        Me.KryptonLabel1.Values.Text = "Code Entreprise OCTAGRI"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 39)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 66)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        '
        'btnRechercher
        '
        Me.btnRechercher.Location = New System.Drawing.Point(90, 54)
        Me.btnRechercher.Name = "btnRechercher"
        Me.btnRechercher.Size = New System.Drawing.Size(92, 25)
        Me.btnRechercher.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.btnRechercher.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.btnRechercher.TabIndex = 2
        Me.btnRechercher.Values.DropDownArrowColor = System.Drawing.Color.Empty
        Me.btnRechercher.Values.Image = CType(resources.GetObject("btnRechercher.Values.Image"), System.Drawing.Image)
        Me.btnRechercher.Values.Text = "Rechercher"
        '
        'lblTyTiers
        '
        Me.lblTyTiers.Location = New System.Drawing.Point(3, 119)
        Me.lblTyTiers.Name = "lblTyTiers"
        Me.lblTyTiers.Size = New System.Drawing.Size(35, 16)
        Me.lblTyTiers.TabIndex = 10
        Me.lblTyTiers.Values.Text = "Type"
        '
        'lblTypeTiers
        '
        Me.lblTypeTiers.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "LibelleTypeTiers", True))
        Me.lblTypeTiers.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblTypeTiers.Location = New System.Drawing.Point(43, 120)
        Me.lblTypeTiers.Name = "lblTypeTiers"
        Me.lblTypeTiers.Size = New System.Drawing.Size(45, 19)
        Me.lblTypeTiers.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypeTiers.TabIndex = 11
        Me.lblTypeTiers.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Values.Text = "Fax"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Values.Text = "Téléphone"
        '
        'lblTelephone2
        '
        Me.lblTelephone2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "Telephone2", True))
        Me.lblTelephone2.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblTelephone2.Location = New System.Drawing.Point(198, 92)
        Me.lblTelephone2.Name = "lblTelephone2"
        Me.lblTelephone2.Size = New System.Drawing.Size(57, 24)
        Me.lblTelephone2.TabIndex = 14
        Me.lblTelephone2.TabStop = False
        '
        'lblFax
        '
        Me.lblFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "Fax", True))
        Me.lblFax.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblFax.Location = New System.Drawing.Point(73, 116)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(57, 24)
        Me.lblFax.TabIndex = 16
        Me.lblFax.TabStop = False
        '
        'lblTelephone1
        '
        Me.lblTelephone1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "Telephone1", True))
        Me.lblTelephone1.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblTelephone1.Location = New System.Drawing.Point(73, 92)
        Me.lblTelephone1.Name = "lblTelephone1"
        Me.lblTelephone1.Size = New System.Drawing.Size(57, 24)
        Me.lblTelephone1.TabIndex = 13
        Me.lblTelephone1.TabStop = False
        '
        'lblCoordonnees
        '
        Me.lblCoordonnees.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
            Or System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCoordonnees.AutoSize = False
        Me.lblCoordonnees.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindTiers, "AdresseCompleteAvecPaysFormatted", True))
        Me.lblCoordonnees.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold)
        Me.lblCoordonnees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.lblCoordonnees.LabelStyle = Krypton.Toolkit.LabelStyle.AlternateControl
        Me.lblCoordonnees.Location = New System.Drawing.Point(43, 3)
        Me.lblCoordonnees.Name = "lblCoordonnees"
        Me.lblCoordonnees.Size = New System.Drawing.Size(325, 90)
        Me.lblCoordonnees.Text = "Coordonnées"
        '
        'lblEleveur
        '
        Me.lblEleveur.Location = New System.Drawing.Point(3, 8)
        Me.lblEleveur.Name = "lblEleveur"
        Me.lblEleveur.Size = New System.Drawing.Size(34, 16)
        Me.lblEleveur.TabIndex = 3
        Me.lblEleveur.Values.Text = "Nom"
        '
        'lblTiers
        '
        Me.lblTiers.Location = New System.Drawing.Point(3, 8)
        Me.lblTiers.Name = "lblTiers"
        Me.lblTiers.Size = New System.Drawing.Size(35, 16)
        Me.lblTiers.TabIndex = 0
        Me.lblTiers.Values.Text = "Tiers"
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.MaximumSize = New System.Drawing.Size(10000, 155)
        Me.KryptonGroup1.MinimumSize = New System.Drawing.Size(741, 155)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblCodeOctagri)
        Me.KryptonGroup1.Panel.Controls.Add(Me.panCoordonnees)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.panInfoCheptel)
        Me.KryptonGroup1.Panel.Controls.Add(Me.ctlRechTiers)
        Me.KryptonGroup1.Panel.Controls.Add(Me.PictureBox1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblTiers)
        Me.KryptonGroup1.Panel.Controls.Add(Me.btnRechercher)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblTyTiers)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblTypeTiers)
        Me.KryptonGroup1.Size = New System.Drawing.Size(741, 155)
        Me.KryptonGroup1.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonGroup1.StateCommon.Border.Rounding = 7.0!
        Me.KryptonGroup1.TabIndex = 0
        '
        'panCoordonnees
        '
        Me.panCoordonnees.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
            Or System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panCoordonnees.Controls.Add(Me.lblCoordonnees)
        Me.panCoordonnees.Controls.Add(Me.lblFax)
        Me.panCoordonnees.Controls.Add(Me.Label10)
        Me.panCoordonnees.Controls.Add(Me.lblTelephone2)
        Me.panCoordonnees.Controls.Add(Me.Label9)
        Me.panCoordonnees.Controls.Add(Me.lblTelephone1)
        Me.panCoordonnees.Controls.Add(Me.lblEleveur)
        Me.panCoordonnees.Location = New System.Drawing.Point(205, 0)
        Me.panCoordonnees.Name = "panCoordonnees"
        Me.panCoordonnees.PanelBackStyle = Krypton.Toolkit.PaletteBackStyle.TaskBlockStandalone
        Me.panCoordonnees.Size = New System.Drawing.Size(371, 146)
        Me.panCoordonnees.TabIndex = 36
        '
        'ctlRechTiers
        '
        Me.ctlRechTiers.AutoLoadTiers = False
        Me.ctlRechTiers.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.St_TaskBlockStandalone
        Me.ctlRechTiers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlRechTiers.Location = New System.Drawing.Point(43, 7)
        Me.ctlRechTiers.Name = "ctlRechTiers"
        Me.ctlRechTiers.Size = New System.Drawing.Size(125, 20)
        Me.ctlRechTiers.TabIndex = 1
        '
        'ExtendedTiersSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.KryptonGroup1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximumSize = New System.Drawing.Size(10000, 155)
        Me.MinimumSize = New System.Drawing.Size(741, 155)
        Me.Name = "ExtendedTiersSelector"
        Me.Size = New System.Drawing.Size(741, 155)
        Me.panInfoCheptel.ResumeLayout(False)
        Me.panInfoCheptel.PerformLayout()
        CType(Me.dBindTiers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBindInfoCheptel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panCoordonnees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panCoordonnees.ResumeLayout(False)
        Me.panCoordonnees.PerformLayout()
        CType(Me.ctlRechTiers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblEleveur As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTiers As Krypton.Toolkit.KryptonLabel
    Friend WithEvents ctlRechTiers As Lordaren.Winforms.KryptonToolkit.Controls.TiersSelector
    Friend WithEvents dBindTiers As BindingSource
    Friend WithEvents lblCoordonnees As Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents Label9 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTelephone2 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblFax As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTelephone1 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents Label10 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTyTiers As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTypeTiers As Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents panInfoCheptel As Panel
    Friend WithEvents btnRechercher As Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonGroup1 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents dBindInfoCheptel As BindingSource
    Friend WithEvents panCoordonnees As Krypton.Toolkit.KryptonPanel
    Private WithEvents ckOvins As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents ckPorcins As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents ckBovins As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents lblCat As Krypton.Toolkit.KryptonLabel
    Private WithEvents ckCaprins As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents lblCodeOctagri As Krypton.Toolkit.KryptonLinkLabel
    Private WithEvents ckVolailles As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents ckApiculture As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents ckEquins As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents ckPisciculture As Krypton.Toolkit.KryptonCheckBox
    Private WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
    Private WithEvents lblCategorie As Krypton.Toolkit.KryptonLabel
End Class
End Namespace
