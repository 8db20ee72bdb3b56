Imports System.ComponentModel
Namespace Forms.Editions
Partial Class HistoriqueEditions
    Inherits GallaTor.Winforms.KryptonToolkit.Forms.BaseForm

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Vous pouvez la modifier à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoriqueEditions))
        Me.dGrid_Editions = New GallaTor.Winforms.KryptonToolkit.Controls.DataGridView()
        Me.Col_Suivi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DtHeEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CdOrganisme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Annee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Libelle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LblTypeEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LblRelance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CdReponse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dBind_Editions = New BindingSource(Me.components)
        Me.SelectionTiers = New Lordaren.Winforms.KryptonToolkit.Controls.ExtendedTiersSelector()
        Me.KryptonGroup2 = New Krypton.Toolkit.KryptonGroup()
        Me.KryptonLabel1 = New Krypton.Toolkit.KryptonLabel()
        Me.Btn_Supprimer = New Krypton.Toolkit.KryptonButton()
        Me.Btn_Fermer = New Krypton.Toolkit.KryptonButton()
        Me.Btn_Reedition = New Krypton.Toolkit.KryptonButton()
        CType(Me.dGrid_Editions, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBind_Editions, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectionTiers, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup2.Panel, ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup2.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'dGrid_Editions
        '
        Me.dGrid_Editions.AllowUserToAddRows = False
        Me.dGrid_Editions.AllowUserToDeleteRows = False
        Me.dGrid_Editions.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = Color.White
        DataGridViewCellStyle4.SelectionBackColor = Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(198, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = Color.White
        Me.dGrid_Editions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dGrid_Editions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dGrid_Editions.AutoGenerateColumns = False
        Me.dGrid_Editions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGrid_Editions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Suivi, Me.Col_DtHeEdition, Me.Col_CdOrganisme, Me.Col_Annee, Me.Col_Libelle, Me.Col_LblTypeEdition, Me.Col_LblRelance, Me.Col_CdReponse})
        Me.dGrid_Editions.DataSource = Me.dBind_Editions
        Me.dGrid_Editions.DisableContextMenu = False
        Me.dGrid_Editions.DisableTopLeftMenu = False
        Me.dGrid_Editions.Location = New Point(10, 33)
        Me.dGrid_Editions.MultiSelect = False
        Me.dGrid_Editions.Name = "dGrid_Editions"
        Me.dGrid_Editions.ReadOnly = True
        Me.dGrid_Editions.RowHeadersVisible = False
        Me.dGrid_Editions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGrid_Editions.Size = New Size(730, 223)
        Me.dGrid_Editions.TabIndex = 1
        '
        'Col_Suivi
        '
        Me.Col_Suivi.DataPropertyName = "LibelleSuivi"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_Suivi.DefaultCellStyle = DataGridViewCellStyle1
        Me.Col_Suivi.FillWeight = 140.0!
        Me.Col_Suivi.HeaderText = "Etat du suivi"
        Me.Col_Suivi.Name = "Col_Suivi"
        Me.Col_Suivi.ReadOnly = True
        Me.Col_Suivi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_Suivi.Width = 140
        '
        'Col_DtHeEdition
        '
        Me.Col_DtHeEdition.DataPropertyName = "DateHeureEdition"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_DtHeEdition.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col_DtHeEdition.HeaderText = "Date/Heure"
        Me.Col_DtHeEdition.Name = "Col_DtHeEdition"
        Me.Col_DtHeEdition.ReadOnly = True
        '
        'Col_CdOrganisme
        '
        Me.Col_CdOrganisme.DataPropertyName = "CodeOrganisme"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_CdOrganisme.DefaultCellStyle = DataGridViewCellStyle3
        Me.Col_CdOrganisme.FillWeight = 50.0!
        Me.Col_CdOrganisme.HeaderText = "Org."
        Me.Col_CdOrganisme.Name = "Col_CdOrganisme"
        Me.Col_CdOrganisme.ReadOnly = True
        Me.Col_CdOrganisme.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_CdOrganisme.Width = 50
        '
        'Col_Annee
        '
        Me.Col_Annee.DataPropertyName = "AnneeNotation4Chiffes"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_Annee.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col_Annee.FillWeight = 50.0!
        Me.Col_Annee.HeaderText = "Annee"
        Me.Col_Annee.Name = "Col_Annee"
        Me.Col_Annee.ReadOnly = True
        Me.Col_Annee.Width = 50
        '
        'Col_Libelle
        '
        Me.Col_Libelle.DataPropertyName = "ModeleTitre"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_Libelle.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_Libelle.FillWeight = 190.0!
        Me.Col_Libelle.HeaderText = "Type d'édition"
        Me.Col_Libelle.Name = "Col_Libelle"
        Me.Col_Libelle.ReadOnly = True
        Me.Col_Libelle.Width = 190
        '
        'Col_LblTypeEdition
        '
        Me.Col_LblTypeEdition.DataPropertyName = "LibelleTypeEdition"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_LblTypeEdition.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col_LblTypeEdition.FillWeight = 80.0!
        Me.Col_LblTypeEdition.HeaderText = "Mode sel."
        Me.Col_LblTypeEdition.Name = "Col_LblTypeEdition"
        Me.Col_LblTypeEdition.ReadOnly = True
        Me.Col_LblTypeEdition.Width = 80
        '
        'Col_LblRelance
        '
        Me.Col_LblRelance.DataPropertyName = "LibelleRelance"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_LblRelance.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col_LblRelance.FillWeight = 80.0!
        Me.Col_LblRelance.HeaderText = "Type édit."
        Me.Col_LblRelance.Name = "Col_LblRelance"
        Me.Col_LblRelance.ReadOnly = True
        Me.Col_LblRelance.Width = 80
        '
        'Col_CdReponse
        '
        Me.Col_CdReponse.DataPropertyName = "CodeReponse"
        Me.Col_CdReponse.HeaderText = "CdReponse"
        Me.Col_CdReponse.Name = "Col_CdReponse"
        Me.Col_CdReponse.ReadOnly = True
        Me.Col_CdReponse.Visible = False
        '
        'dBind_Editions
        '
        Me.dBind_Editions.DataSource = GetType(GallaTor.Objets.Editions.BaseEditHistoView)
        '
        'SelectionTiers
        '
        Me.SelectionTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectionTiers.AutoLoadTiers = False
        Me.SelectionTiers.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionTiers.Location = New Point(0, 6)
        Me.SelectionTiers.MaximumSize = New Size(10000, 155)
        Me.SelectionTiers.MinimumSize = New Size(741, 155)
        Me.SelectionTiers.Name = "SelectionTiers"
        Me.SelectionTiers.Size = New Size(758, 155)
        Me.SelectionTiers.TabIndex = 0
        '
        'KryptonGroup2
        '
        Me.KryptonGroup2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup2.Location = New Point(0, 167)
        Me.KryptonGroup2.Name = "KryptonGroup2"
        '
        'KryptonGroup2.Panel
        '
        Me.KryptonGroup2.Panel.Controls.Add(Me.dGrid_Editions)
        Me.KryptonGroup2.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.Btn_Supprimer)
        Me.KryptonGroup2.Panel.Controls.Add(Me.Btn_Fermer)
        Me.KryptonGroup2.Panel.Controls.Add(Me.Btn_Reedition)
        Me.KryptonGroup2.Size = New Size(758, 303)
        Me.KryptonGroup2.StateCommon.Border.DrawBorders = CType((((Krypton.Toolkit.PaletteDrawBorders.Top Or Krypton.Toolkit.PaletteDrawBorders.Bottom) Or Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or Krypton.Toolkit.PaletteDrawBorders.Right), Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonGroup2.StateCommon.Border.Rounding = 7.0!
        Me.KryptonGroup2.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel1.Location = New Point(3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New Size(250, 29)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Liste des éditions d'un tiers"
        '
        'Btn_Supprimer
        '
        Me.Btn_Supprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Supprimer.Location = New Point(10, 262)
        Me.Btn_Supprimer.Name = "Btn_Supprimer"
        Me.Btn_Supprimer.Size = New Size(168, 25)
        Me.Btn_Supprimer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.Btn_Supprimer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.Btn_Supprimer.TabIndex = 4
        Me.Btn_Supprimer.Values.DropDownArrowColor = New Nullable(Of Color)(Color.Empty)
        Me.Btn_Supprimer.Values.Image = CType(resources.GetObject("Btn_Supprimer.Values.Image"), System.Drawing.Image)
        Me.Btn_Supprimer.Values.Text = "Supprimer cette édition"
        '
        'Btn_Fermer
        '
        Me.Btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Fermer.Location = New Point(664, 262)
        Me.Btn_Fermer.Name = "Btn_Fermer"
        Me.Btn_Fermer.Size = New Size(76, 25)
        Me.Btn_Fermer.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.Btn_Fermer.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.Btn_Fermer.TabIndex = 3
        Me.Btn_Fermer.Values.DropDownArrowColor = New Nullable(Of Color)(Color.Empty)
        Me.Btn_Fermer.Values.Image = CType(resources.GetObject("Btn_Fermer.Values.Image"), System.Drawing.Image)
        Me.Btn_Fermer.Values.Text = "Fermer"
        '
        'Btn_Reedition
        '
        Me.Btn_Reedition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Reedition.Location = New Point(487, 262)
        Me.Btn_Reedition.Name = "Btn_Reedition"
        Me.Btn_Reedition.Size = New Size(171, 25)
        Me.Btn_Reedition.StateCommon.Content.Image.ImageH = Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.Btn_Reedition.StateCommon.Content.ShortText.TextH = Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.Btn_Reedition.TabIndex = 2
        Me.Btn_Reedition.Values.DropDownArrowColor = New Nullable(Of Color)(Color.Empty)
        Me.Btn_Reedition.Values.Image = CType(resources.GetObject("Btn_Reedition.Values.Image"), System.Drawing.Image)
        Me.Btn_Reedition.Values.Text = "Réimprimer cette édition"
        '
        'HistoriqueEditions
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New Size(758, 495)
        Me.Controls.Add(Me.KryptonGroup2)
        Me.Controls.Add(Me.SelectionTiers)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New Size(750, 470)
        Me.Name = "HistoriqueEditions"
        Me.ShowStatusStrip = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Editions IPG - Historique des éditions d'un cheptel"
        Me.Controls.SetChildIndex(Me.SelectionTiers, 0)
        Me.Controls.SetChildIndex(Me.KryptonGroup2, 0)
        CType(Me.dGrid_Editions, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBind_Editions, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectionTiers, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup2.Panel, ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup2.Panel.ResumeLayout(False)
        Me.KryptonGroup2.Panel.PerformLayout()
        CType(Me.KryptonGroup2, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SelectionTiers As Lordaren.Winforms.KryptonToolkit.Controls.ExtendedTiersSelector
    Friend WithEvents dGrid_Editions As GallaTor.Winforms.KryptonToolkit.Controls.DataGridView
    Friend WithEvents dBind_Editions As BindingSource
    Friend WithEvents KryptonGroup2 As Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel1 As Krypton.Toolkit.KryptonLabel
    Friend WithEvents Btn_Supprimer As Krypton.Toolkit.KryptonButton
    Friend WithEvents Btn_Fermer As Krypton.Toolkit.KryptonButton
    Friend WithEvents Btn_Reedition As Krypton.Toolkit.KryptonButton
    Friend WithEvents Col_Suivi As DataGridViewTextBoxColumn
    Friend WithEvents Col_DtHeEdition As DataGridViewTextBoxColumn
    Friend WithEvents Col_CdOrganisme As DataGridViewTextBoxColumn
    Friend WithEvents Col_Annee As DataGridViewTextBoxColumn
    Friend WithEvents Col_Libelle As DataGridViewTextBoxColumn
    Friend WithEvents Col_LblTypeEdition As DataGridViewTextBoxColumn
    Friend WithEvents Col_LblRelance As DataGridViewTextBoxColumn
    Friend WithEvents Col_CdReponse As DataGridViewTextBoxColumn

End Class
End Namespace
