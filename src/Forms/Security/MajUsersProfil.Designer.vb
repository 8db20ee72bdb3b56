Imports GallaTor.UI.Core
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.Winforms.KryptonToolkit.Forms
Imports Lordaren.Progs.Objets.Security
Imports Krypton.Toolkit

Namespace Forms.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class MajUsersProfil
    Inherits BaseForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l’aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(MajUsersProfil))
        Dim dataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        txtNomProfil = New LabeledTextBox()
        dBindProfil = New BindingSource(components)
        btnAjouterUser = New KryptonButton()
        dGrid_ElementsDispo = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        dBindElementsDispo = New BindingSource(components)
        btnRetirerUser = New KryptonButton()
        dGrid_ElementsRattachees = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        dBindElementsRattaches = New BindingSource(components)
        KryptonSplitContainer1 = New KryptonSplitContainer()
        KryptonGroup1 = New KryptonGroup()
        lblElementDispo = New KryptonLabel()
        KryptonGroup2 = New KryptonGroup()
        btnRetirerTout = New KryptonButton()
        lblElementRattaches = New KryptonLabel()
        KryptonGroup3 = New KryptonGroup()
        txtNomApplication = New LabeledTextBox()
        txtDescription = New LabeledTextBox()
        btnAnnuler = New KryptonButton()
        btnEnregistrer = New KryptonButton()
        KryptonLabel3 = New KryptonLabel()
        CType(txtNomProfil, ComponentModel.ISupportInitialize).BeginInit()
        CType(dBindProfil, ComponentModel.ISupportInitialize).BeginInit()
        CType(dGrid_ElementsDispo, ComponentModel.ISupportInitialize).BeginInit()
        CType(dBindElementsDispo, ComponentModel.ISupportInitialize).BeginInit()
        CType(dGrid_ElementsRattachees, ComponentModel.ISupportInitialize).BeginInit()
        CType(dBindElementsRattaches, ComponentModel.ISupportInitialize).BeginInit()
        CType(KryptonSplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        CType(KryptonSplitContainer1.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        KryptonSplitContainer1.Panel1.SuspendLayout()
        CType(KryptonSplitContainer1.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        KryptonSplitContainer1.Panel2.SuspendLayout()
        CType(KryptonGroup1, ComponentModel.ISupportInitialize).BeginInit()
        CType(KryptonGroup1.Panel, ComponentModel.ISupportInitialize).BeginInit()
        KryptonGroup1.Panel.SuspendLayout()
        CType(KryptonGroup2, ComponentModel.ISupportInitialize).BeginInit()
        CType(KryptonGroup2.Panel, ComponentModel.ISupportInitialize).BeginInit()
        KryptonGroup2.Panel.SuspendLayout()
        CType(KryptonGroup3, ComponentModel.ISupportInitialize).BeginInit()
        CType(KryptonGroup3.Panel, ComponentModel.ISupportInitialize).BeginInit()
        KryptonGroup3.Panel.SuspendLayout()
        CType(txtNomApplication, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtDescription, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' txtNomProfil
        ' 
        txtNomProfil.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        txtNomProfil.BackStyleType = BackStyleType.Opaque
        txtNomProfil.CharacterCasing = CharacterCasing.Upper
        txtNomProfil.DataBindings.Add(New Binding("Text", dBindProfil, "NomProfil", True))
        txtNomProfil.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtNomProfil.LabelText = "Nom du profil"
        txtNomProfil.Location = New Point(250, 33)
        txtNomProfil.MaxLength = 50
        txtNomProfil.Name = "txtNomProfil"
        txtNomProfil.Size = New Size(487, 22)
        txtNomProfil.TabIndex = 2
        txtNomProfil.TextBackColor = Nothing
        ' 
        ' dBindProfil
        ' 
        dBindProfil.DataSource = GetType(Lordaren.Progs.Objets.Security.Profil)
        ' 
        ' btnAjouterUser
        ' 
        btnAjouterUser.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btnAjouterUser.Location = New Point(9, 149)
        btnAjouterUser.Name = "btnAjouterUser"
        btnAjouterUser.Size = New Size(210, 26)
        btnAjouterUser.TabIndex = 2
        btnAjouterUser.Values.DropDownArrowColor = Color.Empty
        btnAjouterUser.Values.Image = CType(resources.GetObject("btnAjouterUser.Values.Image"), Image)
        btnAjouterUser.Values.Text = "Ajouter cet utilisateur au profil"
        ' 
        ' dGrid_ElementsDispo
        ' 
        dGrid_ElementsDispo.AllowUserToAddRows = False
        dGrid_ElementsDispo.AllowUserToDeleteRows = False
        dGrid_ElementsDispo.AllowUserToResizeRows = False
        dataGridViewCellStyle1.BackColor = Color.White
        dataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(CByte(49), CByte(105), CByte(198))
        dataGridViewCellStyle1.SelectionForeColor = Color.White
        dGrid_ElementsDispo.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        dGrid_ElementsDispo.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        dGrid_ElementsDispo.AutoGenerateColumns = False
        dGrid_ElementsDispo.BorderStyle = BorderStyle.None
        dGrid_ElementsDispo.DataSource = dBindElementsDispo
        dGrid_ElementsDispo.DisableContextMenu = False
        dGrid_ElementsDispo.DisableTopLeftMenu = False
        dGrid_ElementsDispo.Location = New Point(8, 33)
        dGrid_ElementsDispo.MultiSelect = False
        dGrid_ElementsDispo.Name = "dGrid_ElementsDispo"
        dGrid_ElementsDispo.ReadOnly = True
        dGrid_ElementsDispo.RowHeadersWidth = 20
        dGrid_ElementsDispo.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dGrid_ElementsDispo.Size = New Size(729, 113)
        dGrid_ElementsDispo.TabIndex = 1
        ' 
        ' dBindElementsDispo
        ' 
        dBindElementsDispo.DataSource = GetType(RegisteredUser)
        ' 
        ' btnRetirerUser
        ' 
        btnRetirerUser.Location = New Point(8, 36)
        btnRetirerUser.Name = "btnRetirerUser"
        btnRetirerUser.Size = New Size(211, 26)
        btnRetirerUser.TabIndex = 2
        btnRetirerUser.Values.DropDownArrowColor = Color.Empty
        btnRetirerUser.Values.Image = CType(resources.GetObject("btnRetirerUser.Values.Image"), Image)
        btnRetirerUser.Values.Text = "Retirer cet utilisateur de ce profil"
        ' 
        ' dGrid_ElementsRattachees
        ' 
        dGrid_ElementsRattachees.AllowUserToAddRows = False
        dGrid_ElementsRattachees.AllowUserToDeleteRows = False
        dGrid_ElementsRattachees.AllowUserToResizeRows = False
        dataGridViewCellStyle2.BackColor = Color.White
        dataGridViewCellStyle2.SelectionBackColor = Color.FromArgb(CByte(49), CByte(105), CByte(198))
        dataGridViewCellStyle2.SelectionForeColor = Color.White
        dGrid_ElementsRattachees.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2
        dGrid_ElementsRattachees.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        dGrid_ElementsRattachees.AutoGenerateColumns = False
        dGrid_ElementsRattachees.BorderStyle = BorderStyle.None
        dGrid_ElementsRattachees.DataSource = dBindElementsRattaches
        dGrid_ElementsRattachees.DisableContextMenu = False
        dGrid_ElementsRattachees.DisableTopLeftMenu = False
        dGrid_ElementsRattachees.Location = New Point(8, 70)
        dGrid_ElementsRattachees.MultiSelect = False
        dGrid_ElementsRattachees.Name = "dGrid_ElementsRattachees"
        dGrid_ElementsRattachees.RowHeadersWidth = 20
        dGrid_ElementsRattachees.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dGrid_ElementsRattachees.Size = New Size(729, 108)
        dGrid_ElementsRattachees.TabIndex = 1
        ' 
        ' dBindElementsRattaches
        ' 
        dBindElementsRattaches.DataSource = GetType(AffectationUsers)
        ' 
        ' KryptonSplitContainer1
        ' 
        KryptonSplitContainer1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        KryptonSplitContainer1.Location = New Point(3, 132)
        KryptonSplitContainer1.Name = "KryptonSplitContainer1"
        KryptonSplitContainer1.Orientation = Orientation.Horizontal
        ' 
        ' KryptonSplitContainer1.Panel1
        ' 
        KryptonSplitContainer1.Panel1.Controls.Add(KryptonGroup1)
        ' 
        ' KryptonSplitContainer1.Panel2
        ' 
        KryptonSplitContainer1.Panel2.Controls.Add(KryptonGroup2)
        KryptonSplitContainer1.SeparatorStyle = SeparatorStyle.HighProfile
        KryptonSplitContainer1.Size = New Size(747, 394)
        KryptonSplitContainer1.SplitterDistance = 197
        KryptonSplitContainer1.TabIndex = 1
        ' 
        ' KryptonGroup1
        ' 
        KryptonGroup1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        KryptonGroup1.Location = New Point(-3, 10)
        KryptonGroup1.Name = "KryptonGroup1"
        ' 
        ' KryptonGroup1.Panel
        ' 
        KryptonGroup1.Panel.Controls.Add(lblElementDispo)
        KryptonGroup1.Panel.Controls.Add(btnAjouterUser)
        KryptonGroup1.Panel.Controls.Add(dGrid_ElementsDispo)
        KryptonGroup1.Size = New Size(750, 184)
        KryptonGroup1.StateCommon.Border.DrawBorders = CType((((PaletteDrawBorders.Top Or PaletteDrawBorders.Bottom) Or PaletteDrawBorders.Left) Or PaletteDrawBorders.Right), PaletteDrawBorders)
        KryptonGroup1.StateCommon.Border.Rounding = 7F
        KryptonGroup1.TabIndex = 0
        ' 
        ' lblElementDispo
        ' 
        lblElementDispo.LabelStyle = LabelStyle.AlternateControl
        lblElementDispo.Location = New Point(3, 3)
        lblElementDispo.Name = "lblElementDispo"
        lblElementDispo.Size = New Size(293, 29)
        lblElementDispo.TabIndex = 0
        lblElementDispo.Values.Text = "Liste des utilisateurs disponibles"
        ' 
        ' KryptonGroup2
        ' 
        KryptonGroup2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        KryptonGroup2.Location = New Point(-3, 3)
        KryptonGroup2.Name = "KryptonGroup2"
        ' 
        ' KryptonGroup2.Panel
        ' 
        KryptonGroup2.Panel.Controls.Add(btnRetirerTout)
        KryptonGroup2.Panel.Controls.Add(lblElementRattaches)
        KryptonGroup2.Panel.Controls.Add(dGrid_ElementsRattachees)
        KryptonGroup2.Panel.Controls.Add(btnRetirerUser)
        KryptonGroup2.Size = New Size(750, 189)
        KryptonGroup2.StateCommon.Border.DrawBorders = CType((((PaletteDrawBorders.Top Or PaletteDrawBorders.Bottom) Or PaletteDrawBorders.Left) Or PaletteDrawBorders.Right), PaletteDrawBorders)
        KryptonGroup2.StateCommon.Border.Rounding = 7F
        KryptonGroup2.TabIndex = 0
        ' 
        ' btnRetirerTout
        ' 
        btnRetirerTout.Location = New Point(225, 36)
        btnRetirerTout.Name = "btnRetirerTout"
        btnRetirerTout.Size = New Size(238, 26)
        btnRetirerTout.TabIndex = 3
        btnRetirerTout.Values.DropDownArrowColor = Color.Empty
        btnRetirerTout.Values.Image = CType(resources.GetObject("btnRetirerTout.Values.Image"), Image)
        btnRetirerTout.Values.Text = "Retirer tous les utilisateurs de ce profil"
        ' 
        ' lblElementRattaches
        ' 
        lblElementRattaches.LabelStyle = LabelStyle.AlternateControl
        lblElementRattaches.Location = New Point(3, 3)
        lblElementRattaches.Name = "lblElementRattaches"
        lblElementRattaches.Size = New Size(355, 29)
        lblElementRattaches.TabIndex = 0
        lblElementRattaches.Values.Text = "Liste des utilisateurs affectés à ce profil"
        ' 
        ' KryptonGroup3
        ' 
        KryptonGroup3.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        KryptonGroup3.Location = New Point(0, 6)
        KryptonGroup3.Name = "KryptonGroup3"
        ' 
        ' KryptonGroup3.Panel
        ' 
        KryptonGroup3.Panel.Controls.Add(txtNomApplication)
        KryptonGroup3.Panel.Controls.Add(txtDescription)
        KryptonGroup3.Panel.Controls.Add(btnAnnuler)
        KryptonGroup3.Panel.Controls.Add(btnEnregistrer)
        KryptonGroup3.Panel.Controls.Add(KryptonLabel3)
        KryptonGroup3.Panel.Controls.Add(txtNomProfil)
        KryptonGroup3.Size = New Size(750, 130)
        KryptonGroup3.StateCommon.Border.DrawBorders = CType((((PaletteDrawBorders.Top Or PaletteDrawBorders.Bottom) Or PaletteDrawBorders.Left) Or PaletteDrawBorders.Right), PaletteDrawBorders)
        KryptonGroup3.StateCommon.Border.Rounding = 7F
        KryptonGroup3.TabIndex = 0
        ' 
        ' txtNomApplication
        ' 
        txtNomApplication.BackStyleType = BackStyleType.Opaque
        txtNomApplication.DataBindings.Add(New Binding("Text", dBindProfil, "NomApplication", True))
        txtNomApplication.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtNomApplication.LabelText = "Nom de l'application"
        txtNomApplication.Location = New Point(9, 33)
        txtNomApplication.MaxLength = 20
        txtNomApplication.Name = "txtNomApplication"
        txtNomApplication.ReadOnly = True
        txtNomApplication.Size = New Size(235, 22)
        txtNomApplication.TabIndex = 1
        txtNomApplication.TabStop = False
        txtNomApplication.TextAlign = HorizontalAlignment.Center
        txtNomApplication.TextBackColor = Nothing
        ' 
        ' txtDescription
        ' 
        txtDescription.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        txtDescription.BackStyleType = BackStyleType.Opaque
        txtDescription.DataBindings.Add(New Binding("Text", dBindProfil, "Description", True))
        txtDescription.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtDescription.LabelText = "Description"
        txtDescription.Location = New Point(9, 63)
        txtDescription.MaxLength = 255
        txtDescription.Name = "txtDescription"
        txtDescription.Size = New Size(729, 22)
        txtDescription.TabIndex = 3
        txtDescription.TextBackColor = Nothing
        ' 
        ' btnAnnuler
        ' 
        btnAnnuler.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnAnnuler.Location = New Point(378, 92)
        btnAnnuler.Name = "btnAnnuler"
        btnAnnuler.Size = New Size(171, 25)
        btnAnnuler.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
        btnAnnuler.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
        btnAnnuler.TabIndex = 5
        btnAnnuler.Values.DropDownArrowColor = Color.Empty
        btnAnnuler.Values.Image = CType(resources.GetObject("btnAnnuler.Values.Image"), Image)
        btnAnnuler.Values.Text = "Annuler les modifications"
        ' 
        ' btnEnregistrer
        ' 
        btnEnregistrer.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnEnregistrer.Location = New Point(555, 92)
        btnEnregistrer.Name = "btnEnregistrer"
        btnEnregistrer.Size = New Size(182, 25)
        btnEnregistrer.StateCommon.Content.Image.ImageH = PaletteRelativeAlign.Near
        btnEnregistrer.StateCommon.Content.ShortText.TextH = PaletteRelativeAlign.Far
        btnEnregistrer.TabIndex = 4
        btnEnregistrer.Values.DropDownArrowColor = Color.Empty
        btnEnregistrer.Values.Image = CType(resources.GetObject("btnEnregistrer.Values.Image"), Image)
        btnEnregistrer.Values.Text = "Enregistrer les modifications"
        ' 
        ' KryptonLabel3
        ' 
        KryptonLabel3.LabelStyle = LabelStyle.AlternateControl
        KryptonLabel3.Location = New Point(3, 3)
        KryptonLabel3.Name = "KryptonLabel3"
        KryptonLabel3.Size = New Size(232, 29)
        KryptonLabel3.TabIndex = 0
        KryptonLabel3.Values.Text = "Caractéristiques du profil"
        ' 
        ' MajUsersProfil
        ' 
        AutoScaleDimensions = New SizeF(6F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(753, 551)
        Controls.Add(KryptonGroup3)
        Controls.Add(KryptonSplitContainer1)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "MajUsersProfil"
        ShowStatusStrip = True
        StartPosition = FormStartPosition.CenterParent
        Text = "Mise à jour des utilisateurs d'un profil"
        Controls.SetChildIndex(KryptonSplitContainer1, 0)
        Controls.SetChildIndex(KryptonGroup3, 0)
        CType(txtNomProfil, ComponentModel.ISupportInitialize).EndInit()
        CType(dBindProfil, ComponentModel.ISupportInitialize).EndInit()
        CType(dGrid_ElementsDispo, ComponentModel.ISupportInitialize).EndInit()
        CType(dBindElementsDispo, ComponentModel.ISupportInitialize).EndInit()
        CType(dGrid_ElementsRattachees, ComponentModel.ISupportInitialize).EndInit()
        CType(dBindElementsRattaches, ComponentModel.ISupportInitialize).EndInit()
        CType(KryptonSplitContainer1.Panel1, ComponentModel.ISupportInitialize).EndInit()
        KryptonSplitContainer1.Panel1.ResumeLayout(False)
        CType(KryptonSplitContainer1.Panel2, ComponentModel.ISupportInitialize).EndInit()
        KryptonSplitContainer1.Panel2.ResumeLayout(False)
        CType(KryptonSplitContainer1, ComponentModel.ISupportInitialize).EndInit()
        CType(KryptonGroup1.Panel, ComponentModel.ISupportInitialize).EndInit()
        KryptonGroup1.Panel.ResumeLayout(False)
        KryptonGroup1.Panel.PerformLayout()
        CType(KryptonGroup1, ComponentModel.ISupportInitialize).EndInit()
        CType(KryptonGroup2.Panel, ComponentModel.ISupportInitialize).EndInit()
        KryptonGroup2.Panel.ResumeLayout(False)
        KryptonGroup2.Panel.PerformLayout()
        CType(KryptonGroup2, ComponentModel.ISupportInitialize).EndInit()
        CType(KryptonGroup3.Panel, ComponentModel.ISupportInitialize).EndInit()
        KryptonGroup3.Panel.ResumeLayout(False)
        KryptonGroup3.Panel.PerformLayout()
        CType(KryptonGroup3, ComponentModel.ISupportInitialize).EndInit()
        CType(txtNomApplication, ComponentModel.ISupportInitialize).EndInit()
        CType(txtDescription, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents dBindElementsDispo As BindingSource
    Friend WithEvents dGrid_ElementsDispo As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents btnAjouterUser As KryptonButton
    Friend WithEvents dGrid_ElementsRattachees As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents dBindElementsRattaches As BindingSource
    Friend WithEvents dBindProfil As BindingSource
    Friend WithEvents txtNomProfil As LabeledTextBox
    Friend WithEvents btnRetirerUser As KryptonButton
    Friend WithEvents KryptonSplitContainer1 As KryptonSplitContainer
    Friend WithEvents KryptonGroup1 As KryptonGroup
    Friend WithEvents KryptonGroup2 As KryptonGroup
    Friend WithEvents lblElementDispo As KryptonLabel
    Friend WithEvents lblElementRattaches As KryptonLabel
    Friend WithEvents KryptonGroup3 As KryptonGroup
    Friend WithEvents KryptonLabel3 As KryptonLabel
    Friend WithEvents btnAnnuler As KryptonButton
    Friend WithEvents btnEnregistrer As KryptonButton
    Friend WithEvents btnRetirerTout As KryptonButton
    Friend WithEvents txtDescription As LabeledTextBox
    Friend WithEvents txtNomApplication As LabeledTextBox
End Class
End Namespace
