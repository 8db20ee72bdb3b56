Imports Lordaren.Progs

Namespace Forms.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GestionUsers
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(GestionUsers))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.Btn_Fermer = New Krypton.Toolkit.KryptonButton()
        Me.btnSuppr = New Krypton.Toolkit.KryptonButton()
        Me.dGrid_Utilisateurs = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        Me.col_Active = New DataGridViewCheckBoxColumn()
        Me.col_Nom = New DataGridViewTextBoxColumn()
        Me.col_Prenom = New DataGridViewTextBoxColumn()
        Me.Col_WindowsIdentity = New DataGridViewTextBoxColumn()
        Me.col_LibelleOrganismeNomCourt = New DataGridViewTextBoxColumn()
        Me.col_NombreProfils = New DataGridViewTextBoxColumn()
        Me.dBindUtilisateurs = New BindingSource(Me.components)
        Me.KryptonGroup1 = New Krypton.Toolkit.KryptonGroup()
        Me.txtNomApplication = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox()
        Me.btnModifProfils = New Krypton.Toolkit.KryptonButton()
        Me.btnModifUser = New Krypton.Toolkit.KryptonButton()
        Me.btnNew = New Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel()
        CType(Me.dGrid_Utilisateurs, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBindUtilisateurs, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        CType(Me.txtNomApplication, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Fermer
        '
        Me.Btn_Fermer.Anchor = AnchorStyles.Bottom
        Me.Btn_Fermer.Location = New Point(325, 294)
        Me.Btn_Fermer.Name = "Btn_Fermer"
        Me.Btn_Fermer.Size = New Size(70, 25)
        Me.Btn_Fermer.TabIndex = 7
        Me.Btn_Fermer.Values.DropDownArrowColor = Color.Empty
        Me.Btn_Fermer.Values.Image = CType(resources.GetObject("Btn_Fermer.Values.Image"), Image)
        Me.Btn_Fermer.Values.Text = "Fermer"
        '
        'btnSuppr
        '
        Me.btnSuppr.Anchor = CType((AnchorStyles.Bottom Or AnchorStyles.Right), AnchorStyles)
        Me.btnSuppr.Enabled = False
        Me.btnSuppr.Location = New Point(594, 263)
        Me.btnSuppr.Name = "btnSuppr"
        Me.btnSuppr.Size = New Size(163, 25)
        Me.btnSuppr.TabIndex = 6
        Me.btnSuppr.Values.DropDownArrowColor = Color.Empty
        Me.btnSuppr.Values.Image = CType(resources.GetObject("btnSuppr.Values.Image"), Image)
        Me.btnSuppr.Values.Text = "Supprimer cet utilisateur"
        '
        'dGrid_Utilisateurs
        '
        Me.dGrid_Utilisateurs.AllowUserToAddRows = False
        Me.dGrid_Utilisateurs.AllowUserToDeleteRows = False
        Me.dGrid_Utilisateurs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.White
        DataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = Color.White
        Me.dGrid_Utilisateurs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dGrid_Utilisateurs.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
                    Or AnchorStyles.Left) _
                    Or AnchorStyles.Right, AnchorStyles)
        Me.dGrid_Utilisateurs.AutoGenerateColumns = False
        Me.dGrid_Utilisateurs.BorderStyle = BorderStyle.None
        Me.dGrid_Utilisateurs.Columns.AddRange(New DataGridViewColumn() {Me.col_Active, Me.col_Nom, Me.col_Prenom, Me.Col_WindowsIdentity, Me.col_LibelleOrganismeNomCourt, Me.col_NombreProfils})
        Me.dGrid_Utilisateurs.DataSource = Me.dBindUtilisateurs
        Me.dGrid_Utilisateurs.DisableContextMenu = False
        Me.dGrid_Utilisateurs.DisableTopLeftMenu = False
        Me.dGrid_Utilisateurs.Location = New Point(3, 33)
        Me.dGrid_Utilisateurs.Name = "dGrid_Utilisateurs"
        Me.dGrid_Utilisateurs.ReadOnly = True
        Me.dGrid_Utilisateurs.RowHeadersWidth = 20
        Me.dGrid_Utilisateurs.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dGrid_Utilisateurs.Size = New Size(754, 224)
        Me.dGrid_Utilisateurs.TabIndex = 2
        '
        'col_Active
        '
        Me.col_Active.DataPropertyName = "Active"
        Me.col_Active.HeaderText = "Actif"
        Me.col_Active.Name = "col_Active"
        Me.col_Active.ReadOnly = True
        Me.col_Active.Width = 50
        '
        'col_Nom
        '
        Me.col_Nom.DataPropertyName = "Nom"
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.col_Nom.DefaultCellStyle = DataGridViewCellStyle2
        Me.col_Nom.HeaderText = "Nom"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.ReadOnly = True
        '
        'col_Prenom
        '
        Me.col_Prenom.DataPropertyName = "Prenom"
        Me.col_Prenom.HeaderText = "Prénom"
        Me.col_Prenom.Name = "col_Prenom"
        Me.col_Prenom.ReadOnly = True
        '
        'Col_WindowsIdentity
        '
        Me.Col_WindowsIdentity.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.Col_WindowsIdentity.DataPropertyName = "WindowsIdentity"
        Me.Col_WindowsIdentity.HeaderText = "Authentification Windows"
        Me.Col_WindowsIdentity.Name = "Col_WindowsIdentity"
        Me.Col_WindowsIdentity.ReadOnly = True
        Me.Col_WindowsIdentity.Resizable = DataGridViewTriState.False
        '
        'col_LibelleOrganismeNomCourt
        '
        Me.col_LibelleOrganismeNomCourt.DataPropertyName = "LibelleOrganismeNomCourt"
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.col_LibelleOrganismeNomCourt.DefaultCellStyle = DataGridViewCellStyle3
        Me.col_LibelleOrganismeNomCourt.HeaderText = "Org. Principal"
        Me.col_LibelleOrganismeNomCourt.Name = "col_LibelleOrganismeNomCourt"
        Me.col_LibelleOrganismeNomCourt.ReadOnly = True
        Me.col_LibelleOrganismeNomCourt.Width = 120
        '
        'col_NombreProfils
        '
        Me.col_NombreProfils.DataPropertyName = "NombreProfils"
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.col_NombreProfils.DefaultCellStyle = DataGridViewCellStyle4
        Me.col_NombreProfils.HeaderText = "Nb. Profils"
        Me.col_NombreProfils.Name = "col_NombreProfils"
        Me.col_NombreProfils.ReadOnly = True
        Me.col_NombreProfils.Width = 80
        '
        'dBindUtilisateurs
        '
        Me.dBindUtilisateurs.DataSource = GetType(Objets.Security.RegisteredUser)
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
                    Or AnchorStyles.Left) _
                    Or AnchorStyles.Right, AnchorStyles)
        Me.KryptonGroup1.Location = New Point(0, 86)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.txtNomApplication)
        Me.KryptonGroup1.Panel.Controls.Add(Me.btnModifProfils)
        Me.KryptonGroup1.Panel.Controls.Add(Me.btnModifUser)
        Me.KryptonGroup1.Panel.Controls.Add(Me.btnNew)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.dGrid_Utilisateurs)
        Me.KryptonGroup1.Panel.Controls.Add(Me.Btn_Fermer)
        Me.KryptonGroup1.Panel.Controls.Add(Me.btnSuppr)
        Me.KryptonGroup1.Size = New Size(769, 328)
        Me.KryptonGroup1.StateCommon.Border.DrawBorders = Krypton.Toolkit.PaletteDrawBorders.All
        Me.KryptonGroup1.StateCommon.Border.Rounding = 7.0!
        Me.KryptonGroup1.TabIndex = 0
        '
        'txtNomApplication
        '
        Me.txtNomApplication.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.txtNomApplication.BackStyleType = GallaTor.Winforms.KryptonToolkit.Controls.BackStyleType.TextBoxPanel
        Me.txtNomApplication.Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomApplication.LabelText = "Nom de l'application"
        Me.txtNomApplication.Location = New Point(407, 8)
        Me.txtNomApplication.MaxLength = 255
        Me.txtNomApplication.Name = "txtNomApplication"
        Me.txtNomApplication.ReadOnly = True
        Me.txtNomApplication.Size = New Size(350, 22)
        Me.txtNomApplication.TabIndex = 1
        Me.txtNomApplication.TabStop = False
        Me.txtNomApplication.TextAlign = HorizontalAlignment.Center
        Me.txtNomApplication.TextBackColor = Color.Empty
        '
        'btnModifProfils
        '
        Me.btnModifProfils.Anchor = AnchorStyles.Bottom
        Me.btnModifProfils.Location = New Point(360, 263)
        Me.btnModifProfils.Name = "btnModifProfils"
        Me.btnModifProfils.Size = New Size(223, 25)
        Me.btnModifProfils.TabIndex = 5
        Me.btnModifProfils.Values.DropDownArrowColor = Color.Empty
        Me.btnModifProfils.Values.Image = CType(resources.GetObject("btnModifProfils.Values.Image"), Image)
        Me.btnModifProfils.Values.Text = "Modifier les profils de cet utilisateur"
        '
        'btnModifUser
        '
        Me.btnModifUser.Anchor = AnchorStyles.Bottom
        Me.btnModifUser.Location = New Point(192, 263)
        Me.btnModifUser.Name = "btnModifUser"
        Me.btnModifUser.Size = New Size(157, 25)
        Me.btnModifUser.TabIndex = 4
        Me.btnModifUser.Values.DropDownArrowColor = Color.Empty
        Me.btnModifUser.Values.Image = CType(resources.GetObject("btnModifUser.Values.Image"), Image)
        Me.btnModifUser.Values.Text = "Modifier cet utilisateur"
        '
        'btnNew
        '
        Me.btnNew.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.btnNew.Enabled = False
        Me.btnNew.Location = New Point(3, 263)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New Size(178, 25)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Values.DropDownArrowColor = Color.Empty
        Me.btnNew.Values.Image = CType(resources.GetObject("btnNew.Values.Image"), Image)
        Me.btnNew.Values.Text = "Créer un nouvel utilisateur"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel1.Location = New Point(3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New Size(189, 29)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Liste des utilisateurs"
        '
        'GestionUsers
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BanniereImage = CType(resources.GetObject("$this.BanniereImage"), Image)
        Me.BanniereTexte = "Cette fenêtre permet de gérer les utilisateurs du logiciel."
        Me.BanniereTitre = "Paramétrage des utilisateurs du logiciel"
        Me.ClientSize = New Size(769, 441)
        Me.Controls.Add(Me.KryptonGroup1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Name = "GestionUsers"
        Me.ShowBanniere = True
        Me.ShowStatusStrip = True
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Autorisations - Gestion des utilisateurs"
        Me.Controls.SetChildIndex(Me.KryptonGroup1, 0)
        CType(Me.dGrid_Utilisateurs, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBindUtilisateurs, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup1.Panel, ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomApplication, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Btn_Fermer As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnSuppr As Krypton.Toolkit.KryptonButton
    Friend WithEvents dGrid_Utilisateurs As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents dBindUtilisateurs As BindingSource
    Friend WithEvents KryptonGroup1 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents btnNew As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnModifUser As Krypton.Toolkit.KryptonButton
    Friend WithEvents btnModifProfils As Krypton.Toolkit.KryptonButton
    Friend WithEvents txtNomApplication As GallaTor.Winforms.KryptonToolkit.Controls.LabeledTextBox
    Friend WithEvents col_Active As DataGridViewCheckBoxColumn
    Friend WithEvents col_Nom As DataGridViewTextBoxColumn
    Friend WithEvents col_Prenom As DataGridViewTextBoxColumn
    Friend WithEvents Col_WindowsIdentity As DataGridViewTextBoxColumn
    Friend WithEvents col_LibelleOrganismeNomCourt As DataGridViewTextBoxColumn
    Friend WithEvents col_NombreProfils As DataGridViewTextBoxColumn
End Class
End Namespace
