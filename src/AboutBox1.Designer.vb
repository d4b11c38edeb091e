<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutBox1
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
        Me.LabelNomProduit = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelSociete = New System.Windows.Forms.Label()
        Me.TexteDescription = New System.Windows.Forms.TextBox()
        Me.BoutonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelNomProduit
        '
        Me.LabelNomProduit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNomProduit.Location = New System.Drawing.Point(12, 12)
        Me.LabelNomProduit.Name = "LabelNomProduit"
        Me.LabelNomProduit.Size = New System.Drawing.Size(396, 22)
        Me.LabelNomProduit.TabIndex = 0
        Me.LabelNomProduit.Text = "Nom du produit"
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(12, 40)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(396, 18)
        Me.LabelVersion.TabIndex = 1
        Me.LabelVersion.Text = "Version"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Location = New System.Drawing.Point(12, 62)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(396, 18)
        Me.LabelCopyright.TabIndex = 2
        Me.LabelCopyright.Text = "Copyright"
        '
        'LabelSociete
        '
        Me.LabelSociete.Location = New System.Drawing.Point(12, 84)
        Me.LabelSociete.Name = "LabelSociete"
        Me.LabelSociete.Size = New System.Drawing.Size(396, 18)
        Me.LabelSociete.TabIndex = 3
        Me.LabelSociete.Text = "Société"
        '
        'TexteDescription
        '
        Me.TexteDescription.Location = New System.Drawing.Point(12, 108)
        Me.TexteDescription.Multiline = True
        Me.TexteDescription.Name = "TexteDescription"
        Me.TexteDescription.ReadOnly = True
        Me.TexteDescription.Size = New System.Drawing.Size(396, 80)
        Me.TexteDescription.TabIndex = 4
        Me.TexteDescription.TabStop = False
        Me.TexteDescription.Text = "Description"
        '
        'BoutonOK
        '
        Me.BoutonOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BoutonOK.Location = New System.Drawing.Point(333, 198)
        Me.BoutonOK.Name = "BoutonOK"
        Me.BoutonOK.Size = New System.Drawing.Size(75, 26)
        Me.BoutonOK.TabIndex = 0
        Me.BoutonOK.Text = "&OK"
        '
        'AboutBox1
        '
        Me.AcceptButton = Me.BoutonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BoutonOK
        Me.ClientSize = New System.Drawing.Size(420, 236)
        Me.Controls.Add(Me.BoutonOK)
        Me.Controls.Add(Me.TexteDescription)
        Me.Controls.Add(Me.LabelSociete)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelNomProduit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "À propos de"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelNomProduit As Label
    Friend WithEvents LabelVersion As Label
    Friend WithEvents LabelCopyright As Label
    Friend WithEvents LabelSociete As Label
    Friend WithEvents TexteDescription As TextBox
    Friend WithEvents BoutonOK As Button
End Class
