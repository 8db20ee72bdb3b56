Imports GallaTor.Winforms.KryptonToolkit.Controls

Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OrganismeSelector
    Inherits GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le concepteur Windows Form
    'Elle peut être modifiée à l'aide du concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        cmbOrganisme = New LabeledComboBox
            CType(cmbOrganisme, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'cmbOrganisme
            '
        cmbOrganisme.Dock = DockStyle.Fill
        cmbOrganisme.Font = New Font("Arial", 8.25!)
        cmbOrganisme.Location = New Point(0, 0)
        cmbOrganisme.MinimumSize = New Size(70, 0)
        cmbOrganisme.Name = "cmbOrganisme"
        cmbOrganisme.Size = New Size(147, 22)

        cmbOrganisme.TabIndex = 3
        cmbOrganisme.Titre = "Organisme"
            '
            'OrganismeSelector
            '
            Me.AutoScaleDimensions = New SizeF(6.0!, 14.0!)
            Me.AutoScaleMode = AutoScaleMode.Font
            Me.Controls.Add(cmbOrganisme)
            Me.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Me.Name = "OrganismeSelector"
            Me.Size = New Size(147, 22)

            CType(cmbOrganisme, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    Friend WithEvents cmbOrganisme As LabeledComboBox

End Class
End Namespace
