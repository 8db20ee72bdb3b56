Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TiersDetenteurSelector
    Inherits GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de composants Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de composants Windows Form
    'Elle peut être modifiée à l'aide du Concepteur de composants Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmbDetenteur = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox()
        Me.toolTipCombo = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.cmbDetenteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbDetenteur
        '
        Me.cmbDetenteur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDetenteur.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmbDetenteur.Location = New System.Drawing.Point(0, 0)
        Me.cmbDetenteur.MinimumSize = New System.Drawing.Size(80, 0)
        Me.cmbDetenteur.Name = "cmbDetenteur"
        Me.cmbDetenteur.Size = New System.Drawing.Size(147, 22)
        Me.cmbDetenteur.TabIndex = 3
        Me.cmbDetenteur.Titre = "Détenteur"
        '
        'TiersDetenteurSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbDetenteur)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "TiersDetenteurSelector"
        Me.Size = New System.Drawing.Size(147, 22)
        CType(Me.cmbDetenteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmbDetenteur As GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox
    Friend WithEvents toolTipCombo As ToolTip
End Class
End Namespace
