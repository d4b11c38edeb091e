<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InfoTroisieme
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Explication = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Explication
        '
        Me.Explication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Explication.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Explication.Name = "Explication"
        Me.Explication.Padding = New System.Windows.Forms.Padding(12)
        Me.Explication.TabIndex = 0
        Me.Explication.Text = "Le troisième groupe réunit tous les autres verbes :" & vbCrLf & vbCrLf & "- les verbes en -ir sans -iss- (partir : nous partons) ;" & vbCrLf & "- les verbes en -oir (voir, pouvoir) ;" & vbCrLf & "- les verbes en -re (prendre, faire) ;" & vbCrLf & "- et le verbe aller."
        '
        'InfoTroisieme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 240)
        Me.Controls.Add(Me.Explication)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "InfoTroisieme"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quels sont les verbes du troisième groupe ?"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Explication As Label
End Class
