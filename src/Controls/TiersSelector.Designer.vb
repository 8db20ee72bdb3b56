Namespace Controls

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public NotInheritable Class TiersSelector
        Inherits GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl

        ''' <summary>
        ''' <see cref="M:Dispose"></see>
        ''' </summary>
        ''' <param name="disposing">True pour disposer les controles dans la form</param>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If Not _Disposed Then ' Disposing le component
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
                _Disposed = True
                MyBase.Dispose(disposing)
            End If
        End Sub

        'Requise par le Concepteur de composants
        Private components As System.ComponentModel.IContainer

        'REMARQUE : la procédure suivante est requise par le Concepteur de composants
        'Elle peut être modifiée à l'aide du Concepteur de composants.
        'Ne la modifiez pas à l'aide de l'éditeur de code.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
            txtNumTiers = New Krypton.Toolkit.KryptonTextBox()
            txtEnteteNumero = New Krypton.Toolkit.KryptonTextBox()
            ErrProvider = New System.Windows.Forms.ErrorProvider(components)
            lblEnteteNumero = New Krypton.Toolkit.KryptonLabel()
            dbbChoixTypeTiers = New Krypton.Toolkit.KryptonDropButton()
            cmnuChoix = New Krypton.Toolkit.KryptonContextMenu()
            KryptonContextMenuHeading1 = New Krypton.Toolkit.KryptonContextMenuHeading()
            cmnuChoixItems = New Krypton.Toolkit.KryptonContextMenuItems()
            cmnuChoixCheptel = New Krypton.Toolkit.KryptonContextMenuItem()
            cmnuChoixEntrepriseAgricole = New Krypton.Toolkit.KryptonContextMenuItem()
            CType(ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            SuspendLayout()
            ' 
            ' txtNumTiers
            ' 
            txtNumTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            txtNumTiers.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            txtNumTiers.Location = New System.Drawing.Point(21, 0)
            txtNumTiers.MaxLength = 12
            txtNumTiers.Name = "txtNumTiers"
            txtNumTiers.Size = New System.Drawing.Size(81, 20)
            txtNumTiers.TabIndex = 2
            ' 
            ' txtEnteteNumero
            ' 
            txtEnteteNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            txtEnteteNumero.Location = New System.Drawing.Point(0, 0)
            txtEnteteNumero.Name = "txtEnteteNumero"
            txtEnteteNumero.Size = New System.Drawing.Size(21, 21)
            txtEnteteNumero.TabIndex = 1
            txtEnteteNumero.TabStop = False
            txtEnteteNumero.Text = "FR"
            ' 
            ' ErrProvider
            ' 
            ErrProvider.ContainerControl = Me
            ' 
            ' lblEnteteNumero
            ' 
            lblEnteteNumero.AutoSize = False
            lblEnteteNumero.Dock = System.Windows.Forms.DockStyle.Left
            lblEnteteNumero.Location = New System.Drawing.Point(0, 0)
            lblEnteteNumero.Name = "lblEnteteNumero"
            lblEnteteNumero.Size = New System.Drawing.Size(30, 20)
            lblEnteteNumero.TabIndex = 0
            lblEnteteNumero.TabStop = False
            lblEnteteNumero.Values.Text = "N°"
            ' 
            ' dbbChoixTypeTiers
            ' 
            dbbChoixTypeTiers.Dock = System.Windows.Forms.DockStyle.Right
            dbbChoixTypeTiers.DropDownOrientation = Krypton.Toolkit.VisualOrientation.Right
            dbbChoixTypeTiers.KryptonContextMenu = cmnuChoix
            dbbChoixTypeTiers.Location = New System.Drawing.Point(102, 0)
            dbbChoixTypeTiers.Name = "dbbChoixTypeTiers"
            dbbChoixTypeTiers.Size = New System.Drawing.Size(18, 20)
            dbbChoixTypeTiers.Splitter = False
            dbbChoixTypeTiers.TabIndex = 3
            dbbChoixTypeTiers.TabStop = False
            dbbChoixTypeTiers.Values.DropDownArrowColor = System.Drawing.Color.Empty
            dbbChoixTypeTiers.Values.Text = ""
            ' 
            ' cmnuChoix
            ' 
            cmnuChoix.Items.AddRange(New Krypton.Toolkit.KryptonContextMenuItemBase() {KryptonContextMenuHeading1, cmnuChoixItems})
            ' 
            ' KryptonContextMenuHeading1
            ' 
            KryptonContextMenuHeading1.ExtraText = ""
            KryptonContextMenuHeading1.Text = "Type de tiers"
            ' 
            ' cmnuChoixItems
            ' 
            cmnuChoixItems.Items.AddRange(New Krypton.Toolkit.KryptonContextMenuItemBase() {cmnuChoixCheptel, cmnuChoixEntrepriseAgricole})
            cmnuChoixItems.Text = ""
            ' 
            ' cmnuChoixCheptel
            ' 
            cmnuChoixCheptel.CheckOnClick = True
            cmnuChoixCheptel.Text = "Cheptel EDE"
            ' 
            ' cmnuChoixEntrepriseAgricole
            ' 
            cmnuChoixEntrepriseAgricole.Checked = True
            cmnuChoixEntrepriseAgricole.CheckOnClick = True
            cmnuChoixEntrepriseAgricole.CheckState = System.Windows.Forms.CheckState.Checked
            cmnuChoixEntrepriseAgricole.Text = "Entreprise OCTAGRI"
            ' 
            ' TiersSelector
            ' 
            AutoScaleDimensions = New System.Drawing.SizeF(6F, 14F)
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Controls.Add(dbbChoixTypeTiers)
            Controls.Add(txtNumTiers)
            Controls.Add(lblEnteteNumero)
            Controls.Add(txtEnteteNumero)
            Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
            Name = "TiersSelector"
            Size = New System.Drawing.Size(120, 20)
            CType(ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            ResumeLayout(False)
            PerformLayout()
        End Sub

        Private WithEvents txtNumTiers As Krypton.Toolkit.KryptonTextBox
        Private WithEvents txtEnteteNumero As Krypton.Toolkit.KryptonTextBox
        Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
        Friend WithEvents lblEnteteNumero As Krypton.Toolkit.KryptonLabel
        Friend WithEvents dbbChoixTypeTiers As Krypton.Toolkit.KryptonDropButton
        Friend WithEvents cmnuChoix As Krypton.Toolkit.KryptonContextMenu
        Friend WithEvents KryptonContextMenuHeading1 As Krypton.Toolkit.KryptonContextMenuHeading
        Friend WithEvents cmnuChoixItems As Krypton.Toolkit.KryptonContextMenuItems
        Friend WithEvents cmnuChoixCheptel As Krypton.Toolkit.KryptonContextMenuItem
        Friend WithEvents cmnuChoixEntrepriseAgricole As Krypton.Toolkit.KryptonContextMenuItem

    End Class

End Namespace
