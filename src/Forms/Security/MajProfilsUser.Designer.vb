Namespace Forms.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MajProfilsUser
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MajProfilsUser))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.txtPrenom = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
		Me.dBindUser = New System.Windows.Forms.BindingSource(Me.components)
		Me.btnAjouterProfil = New Krypton.Toolkit.KryptonButton()
		Me.dGrid_ElementsDispo = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
		Me.dBindElementsDispo = New System.Windows.Forms.BindingSource(Me.components)
		Me.btnRetirerProfil = New Krypton.Toolkit.KryptonButton()
		Me.dGrid_ElementsRattachees = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
		Me.dBindElementsRattaches = New System.Windows.Forms.BindingSource(Me.components)
		Me.KryptonSplitContainer1 = New Krypton.Toolkit.KryptonSplitContainer()
		Me.KryptonGroup1 = New Krypton.Toolkit.KryptonGroup()
		Me.lblElementDispo = New Krypton.Toolkit.KryptonLabel()
		Me.KryptonGroup2 = New Krypton.Toolkit.KryptonGroup()
		Me.btnRetirerTout = New Krypton.Toolkit.KryptonButton()
		Me.lblElementRattaches = New Krypton.Toolkit.KryptonLabel()
		Me.KryptonGroup3 = New Krypton.Toolkit.KryptonGroup()
		Me.txtNom = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
		Me.txtDescription = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
		Me.btnAnnuler = New Krypton.Toolkit.KryptonButton()
		Me.btnEnregistrer = New Krypton.Toolkit.KryptonButton()
		Me.KryptonLabel3 = New Krypton.Toolkit.KryptonLabel()
		CType(Me.txtPrenom, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dBindUser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dGrid_ElementsDispo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dBindElementsDispo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dGrid_ElementsRattachees, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dBindElementsRattaches, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonSplitContainer1.Panel1.SuspendLayout()
		CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonSplitContainer1.Panel2.SuspendLayout()
		CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonGroup1.Panel.SuspendLayout()
		CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonGroup2.Panel.SuspendLayout()
		CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonGroup3.Panel.SuspendLayout()
		CType(Me.txtNom, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtPrenom
		'
		Me.txtPrenom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtPrenom.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LightGrey
		Me.txtPrenom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Prenom", True))
		Me.txtPrenom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPrenom.LabelText = "Prénom"
		Me.txtPrenom.Location = New System.Drawing.Point(250, 33)
		Me.txtPrenom.MaxLength = 50
		Me.txtPrenom.Name = "txtPrenom"
		Me.txtPrenom.ReadOnly = True
		Me.txtPrenom.Size = New System.Drawing.Size(487, 22)
		Me.txtPrenom.TabIndex = 2
		Me.txtPrenom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtPrenom.TextBackColor = System.Drawing.Color.Empty
		'
		'dBindUser
		'
		Me.dBindUser.DataSource = GetType(Global.Lordaren.Progs.Objets.Security.RegisteredUser)
		'
		'btnAjouterProfil
		'
		Me.btnAjouterProfil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnAjouterProfil.Location = New System.Drawing.Point(8, 153)
		Me.btnAjouterProfil.Name = "btnAjouterProfil"
		Me.btnAjouterProfil.Size = New System.Drawing.Size(204, 26)
		Me.btnAjouterProfil.TabIndex = 2
		Me.btnAjouterProfil.Values.DropDownArrowColor = System.Drawing.Color.Empty
		Me.btnAjouterProfil.Values.Image = CType(resources.GetObject("btnAjouterProfil.Values.Image"), System.Drawing.Image)
		Me.btnAjouterProfil.Values.Text = "Ajouter ce profil à cet utilisateur"
		'
		'dGrid_ElementsDispo
		'
		Me.dGrid_ElementsDispo.AllowUserToAddRows = False
		Me.dGrid_ElementsDispo.AllowUserToDeleteRows = False
		Me.dGrid_ElementsDispo.AllowUserToResizeRows = False
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
		Me.dGrid_ElementsDispo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.dGrid_ElementsDispo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dGrid_ElementsDispo.AutoGenerateColumns = False
		Me.dGrid_ElementsDispo.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.dGrid_ElementsDispo.DataSource = Me.dBindElementsDispo
		Me.dGrid_ElementsDispo.DisableContextMenu = False
		Me.dGrid_ElementsDispo.DisableTopLeftMenu = False
		Me.dGrid_ElementsDispo.Location = New System.Drawing.Point(8, 33)
		Me.dGrid_ElementsDispo.MultiSelect = False
		Me.dGrid_ElementsDispo.Name = "dGrid_ElementsDispo"
		Me.dGrid_ElementsDispo.ReadOnly = True
		Me.dGrid_ElementsDispo.RowHeadersWidth = 20
		Me.dGrid_ElementsDispo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dGrid_ElementsDispo.Size = New System.Drawing.Size(729, 117)
		Me.dGrid_ElementsDispo.TabIndex = 1
		'
		'dBindElementsDispo
		'
		Me.dBindElementsDispo.DataSource = GetType(Global.Lordaren.Progs.Objets.Security.Profil)
		'
		'btnRetirerProfil
		'
		Me.btnRetirerProfil.Location = New System.Drawing.Point(8, 34)
		Me.btnRetirerProfil.Name = "btnRetirerProfil"
		Me.btnRetirerProfil.Size = New System.Drawing.Size(204, 26)
		Me.btnRetirerProfil.TabIndex = 2
		Me.btnRetirerProfil.Values.DropDownArrowColor = System.Drawing.Color.Empty
		Me.btnRetirerProfil.Values.Image = CType(resources.GetObject("btnRetirerProfil.Values.Image"), System.Drawing.Image)
		Me.btnRetirerProfil.Values.Text = "Retirer ce profil de cet utilisateur"
		'
		'dGrid_ElementsRattachees
		'
		Me.dGrid_ElementsRattachees.AllowUserToAddRows = False
		Me.dGrid_ElementsRattachees.AllowUserToDeleteRows = False
		Me.dGrid_ElementsRattachees.AllowUserToResizeRows = False
		DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
		Me.dGrid_ElementsRattachees.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
		Me.dGrid_ElementsRattachees.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dGrid_ElementsRattachees.AutoGenerateColumns = False
		Me.dGrid_ElementsRattachees.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.dGrid_ElementsRattachees.DataSource = Me.dBindElementsRattaches
		Me.dGrid_ElementsRattachees.DisableContextMenu = False
		Me.dGrid_ElementsRattachees.DisableTopLeftMenu = False
		Me.dGrid_ElementsRattachees.Location = New System.Drawing.Point(8, 70)
		Me.dGrid_ElementsRattachees.MultiSelect = False
		Me.dGrid_ElementsRattachees.Name = "dGrid_ElementsRattachees"
		Me.dGrid_ElementsRattachees.RowHeadersWidth = 20
		Me.dGrid_ElementsRattachees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dGrid_ElementsRattachees.Size = New System.Drawing.Size(729, 108)
		Me.dGrid_ElementsRattachees.TabIndex = 1
		'
		'dBindElementsRattaches
		'
		Me.dBindElementsRattaches.DataSource = GetType(Global.Lordaren.Progs.Objets.Security.AffectationUsers)
		'
		'KryptonSplitContainer1
		'
		Me.KryptonSplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.KryptonSplitContainer1.Location = New System.Drawing.Point(3, 132)
		Me.KryptonSplitContainer1.Name = "KryptonSplitContainer1"
		Me.KryptonSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'KryptonSplitContainer1.Panel1
		'
		Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.KryptonGroup1)
		'
		'KryptonSplitContainer1.Panel2
		'
		Me.KryptonSplitContainer1.Panel2.Controls.Add(Me.KryptonGroup2)
		Me.KryptonSplitContainer1.SeparatorStyle = Krypton.Toolkit.SeparatorStyle.HighProfile
		Me.KryptonSplitContainer1.Size = New System.Drawing.Size(747, 394)
		Me.KryptonSplitContainer1.SplitterDistance = 197
		Me.KryptonSplitContainer1.TabIndex = 1
		'
		'KryptonGroup1
		'
		Me.KryptonGroup1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.KryptonGroup1.Location = New System.Drawing.Point(-3, 6)
		Me.KryptonGroup1.Name = "KryptonGroup1"
		'
		'KryptonGroup1.Panel
		'
		Me.KryptonGroup1.Panel.Controls.Add(Me.lblElementDispo)
		Me.KryptonGroup1.Panel.Controls.Add(Me.btnAjouterProfil)
		Me.KryptonGroup1.Panel.Controls.Add(Me.dGrid_ElementsDispo)
		Me.KryptonGroup1.Size = New System.Drawing.Size(750, 188)
		Me.KryptonGroup1.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
		Me.KryptonGroup1.StateCommon.Border.Rounding = 7.0!
		Me.KryptonGroup1.TabIndex = 0
		'
		'lblElementDispo
		'
		Me.lblElementDispo.LabelStyle = Krypton.Toolkit.LabelStyle.TitleControl
		Me.lblElementDispo.Location = New System.Drawing.Point(3, 3)
		Me.lblElementDispo.Name = "lblElementDispo"
		Me.lblElementDispo.Size = New System.Drawing.Size(253, 29)
		Me.lblElementDispo.TabIndex = 0
		Me.lblElementDispo.Values.Text = "Liste des profils disponibles"
		'
		'KryptonGroup2
		'
		Me.KryptonGroup2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.KryptonGroup2.Location = New System.Drawing.Point(-3, 3)
		Me.KryptonGroup2.Name = "KryptonGroup2"
		'
		'KryptonGroup2.Panel
		'
		Me.KryptonGroup2.Panel.Controls.Add(Me.btnRetirerTout)
		Me.KryptonGroup2.Panel.Controls.Add(Me.lblElementRattaches)
		Me.KryptonGroup2.Panel.Controls.Add(Me.dGrid_ElementsRattachees)
		Me.KryptonGroup2.Panel.Controls.Add(Me.btnRetirerProfil)
		Me.KryptonGroup2.Size = New System.Drawing.Size(750, 189)
		Me.KryptonGroup2.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
		Me.KryptonGroup2.StateCommon.Border.Rounding = 7.0!
		Me.KryptonGroup2.TabIndex = 0
		'
		'btnRetirerTout
		'
		Me.btnRetirerTout.Location = New System.Drawing.Point(220, 34)
		Me.btnRetirerTout.Name = "btnRetirerTout"
		Me.btnRetirerTout.Size = New System.Drawing.Size(242, 26)
		Me.btnRetirerTout.TabIndex = 3
		Me.btnRetirerTout.Values.DropDownArrowColor = System.Drawing.Color.Empty
		Me.btnRetirerTout.Values.Image = CType(resources.GetObject("btnRetirerTout.Values.Image"), System.Drawing.Image)
		Me.btnRetirerTout.Values.Text = "Retirer tous les profils de cet utilisateur"
		'
		'lblElementRattaches
		'
		Me.lblElementRattaches.LabelStyle = Krypton.Toolkit.LabelStyle.TitleControl
		Me.lblElementRattaches.Location = New System.Drawing.Point(3, 3)
		Me.lblElementRattaches.Name = "lblElementRattaches"
		Me.lblElementRattaches.Size = New System.Drawing.Size(362, 29)
		Me.lblElementRattaches.TabIndex = 0
		Me.lblElementRattaches.Values.Text = "Liste des profils affectés à cet utilisateur"
		'
		'KryptonGroup3
		'
		Me.KryptonGroup3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.KryptonGroup3.Location = New System.Drawing.Point(0, 6)
		Me.KryptonGroup3.Name = "KryptonGroup3"
		'
		'KryptonGroup3.Panel
		'
		Me.KryptonGroup3.Panel.Controls.Add(Me.txtNom)
		Me.KryptonGroup3.Panel.Controls.Add(Me.txtDescription)
		Me.KryptonGroup3.Panel.Controls.Add(Me.btnAnnuler)
		Me.KryptonGroup3.Panel.Controls.Add(Me.btnEnregistrer)
		Me.KryptonGroup3.Panel.Controls.Add(Me.KryptonLabel3)
		Me.KryptonGroup3.Panel.Controls.Add(Me.txtPrenom)
		Me.KryptonGroup3.Size = New System.Drawing.Size(750, 126)
		Me.KryptonGroup3.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
		Me.KryptonGroup3.StateCommon.Border.Rounding = 7.0!
		Me.KryptonGroup3.TabIndex = 0
		'
		'txtNom
		'
		Me.txtNom.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LightGrey
		Me.txtNom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "Nom", True))
		Me.txtNom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNom.LabelText = "Nom"
		Me.txtNom.Location = New System.Drawing.Point(9, 33)
		Me.txtNom.MaxLength = 50
		Me.txtNom.Name = "txtNom"
		Me.txtNom.ReadOnly = True
		Me.txtNom.Size = New System.Drawing.Size(235, 22)
		Me.txtNom.TabIndex = 1
		Me.txtNom.TabStop = False
		Me.txtNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtNom.TextBackColor = System.Drawing.Color.Empty
		'
		'txtDescription
		'
		Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDescription.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.LightGrey
		Me.txtDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dBindUser, "WindowsIdentity", True))
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.LabelText = "Authentification Windows"
		Me.txtDescription.Location = New System.Drawing.Point(9, 63)
		Me.txtDescription.MaxLength = 255
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.ReadOnly = True
		Me.txtDescription.Size = New System.Drawing.Size(729, 22)
		Me.txtDescription.TabIndex = 3
		Me.txtDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtDescription.TextBackColor = System.Drawing.Color.Empty
		'
		'btnAnnuler
		'
		Me.btnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAnnuler.Location = New System.Drawing.Point(374, 91)
		Me.btnAnnuler.Name = "btnAnnuler"
		Me.btnAnnuler.Size = New System.Drawing.Size(171, 25)
		Me.btnAnnuler.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
		Me.btnAnnuler.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
		Me.btnAnnuler.TabIndex = 5
		Me.btnAnnuler.Values.DropDownArrowColor = System.Drawing.Color.Empty
		Me.btnAnnuler.Values.Image = CType(resources.GetObject("btnAnnuler.Values.Image"), System.Drawing.Image)
		Me.btnAnnuler.Values.Text = "Annuler les modifications"
		'
		'btnEnregistrer
		'
		Me.btnEnregistrer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnEnregistrer.Location = New System.Drawing.Point(551, 91)
		Me.btnEnregistrer.Name = "btnEnregistrer"
		Me.btnEnregistrer.Size = New System.Drawing.Size(186, 25)
		Me.btnEnregistrer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
		Me.btnEnregistrer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
		Me.btnEnregistrer.TabIndex = 4
		Me.btnEnregistrer.Values.DropDownArrowColor = System.Drawing.Color.Empty
		Me.btnEnregistrer.Values.Image = CType(resources.GetObject("btnEnregistrer.Values.Image"), System.Drawing.Image)
		Me.btnEnregistrer.Values.Text = "Enregistrer les modifications"
		'
		'KryptonLabel3
		'
		Me.KryptonLabel3.LabelStyle = Krypton.Toolkit.LabelStyle.TitleControl
		Me.KryptonLabel3.Location = New System.Drawing.Point(3, 3)
		Me.KryptonLabel3.Name = "KryptonLabel3"
		Me.KryptonLabel3.Size = New System.Drawing.Size(282, 29)
		Me.KryptonLabel3.TabIndex = 0
		Me.KryptonLabel3.Values.Text = "Caractéristiques de l'utilisateur"
		'
		'MajProfilsUser
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(753, 551)
		Me.Controls.Add(Me.KryptonGroup3)
		Me.Controls.Add(Me.KryptonSplitContainer1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "MajProfilsUser"
		Me.ShowStatusStrip = True
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Mise à jour des profils d'un utilisateur"
		Me.Controls.SetChildIndex(Me.KryptonSplitContainer1, 0)
		Me.Controls.SetChildIndex(Me.KryptonGroup3, 0)
		CType(Me.txtPrenom, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dBindUser, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dGrid_ElementsDispo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dBindElementsDispo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dGrid_ElementsRattachees, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dBindElementsRattaches, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonSplitContainer1.Panel1.ResumeLayout(False)
		CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonSplitContainer1.Panel2.ResumeLayout(False)
		CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonGroup1.Panel.ResumeLayout(False)
		Me.KryptonGroup1.Panel.PerformLayout()
		CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonGroup2.Panel.ResumeLayout(False)
		Me.KryptonGroup2.Panel.PerformLayout()
		CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonGroup3.Panel.ResumeLayout(False)
		Me.KryptonGroup3.Panel.PerformLayout()
		CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtNom, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

    Friend WithEvents dBindElementsDispo As System.Windows.Forms.BindingSource
    Friend WithEvents dGrid_ElementsDispo As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents btnAjouterProfil As Krypton.Toolkit.KryptonButton
    Friend WithEvents dGrid_ElementsRattachees As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents dBindElementsRattaches As System.Windows.Forms.BindingSource
    Friend WithEvents dBindUser As System.Windows.Forms.BindingSource
    Friend WithEvents txtPrenom As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents btnRetirerProfil As Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonSplitContainer1 As Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents KryptonGroup1 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonGroup2 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents lblElementDispo As Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblElementRattaches As Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroup3 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel3 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents btnAnnuler As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnEnregistrer As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnRetirerTout As Krypton.Toolkit.KryptonButton
    Friend WithEvents txtDescription As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents txtNom As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
End Class
End Namespace
