Namespace Controls
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public NotInheritable Class DepartementSelector
#Disable Warning IDE0079 ' Supprimer les suppressions inutiles
#Disable Warning CA1062 ' Valider les arguments des m�thodes publiques
#Disable Warning CA1816 ' Appelez GC.SuppressFinalize correctement
#Disable Warning CA2214 ' Ne pas appeler des m�thodes virtuelles r�p�t�es instances pendant la construction
        ''' <summary> 
        ''' Required designer variable.
        ''' </summary>
        Private components As System.ComponentModel.IContainer

        ''' <summary> 
        ''' Clean up any resources being used.
        ''' </summary>
        ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary> 
        ''' Required method for Designer support - do not modify 
        ''' the contents of this method with the code editor.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.cmbDepartement = New GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox()
            CType(Me.cmbDepartement, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'cmbDepartement
            '
            Me.cmbDepartement.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cmbDepartement.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.cmbDepartement.Location = New System.Drawing.Point(0, 0)
            Me.cmbDepartement.MinimumSize = New System.Drawing.Size(80, 0)
            Me.cmbDepartement.Name = "cmbDepartement"
            Me.cmbDepartement.Size = New System.Drawing.Size(147, 22)
            Me.cmbDepartement.TabIndex = 3
            Me.cmbDepartement.Titre = "Dept."
            '
            'DepartementSelector
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.cmbDepartement)
            Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Name = "DepartementSelector"
            Me.Size = New System.Drawing.Size(147, 21)
            CType(Me.cmbDepartement, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
#Enable Warning IDE0079 ' Supprimer les suppressions inutiles
#Enable Warning CA1062 ' Valider les arguments des m�thodes publiques
#Enable Warning CA1816 ' Appelez GC.SuppressFinalize correctement
#Enable Warning CA2214 ' Ne pas appeler des m�thodes virtuelles r�p�t�es instances pendant la construction

        Friend WithEvents cmbDepartement As GallaTor.Winforms.KryptonToolkit.Controls.LabeledComboBox

    End Class
End Namespace
