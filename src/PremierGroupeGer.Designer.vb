<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PremierGroupeGer
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PremierGroupeGer))
        Me.infinitif = New System.Windows.Forms.Label()
        Me.radical = New System.Windows.Forms.Label()
        Me.present = New System.Windows.Forms.Button()
        Me.Conjugaison = New System.Windows.Forms.RichTextBox()
        Me.imparfait = New System.Windows.Forms.Button()
        Me.futur = New System.Windows.Forms.Button()
        Me.imperatif = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.participe = New System.Windows.Forms.Label()
        Me.FuturAnterieur = New System.Windows.Forms.Button()
        Me.PasseAnterieur = New System.Windows.Forms.Button()
        Me.PlusParfait = New System.Windows.Forms.Button()
        Me.PasseCompose = New System.Windows.Forms.Button()
        Me.PasseSimple = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Verbes = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'infinitif
        '
        Me.infinitif.AutoSize = True
        Me.infinitif.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infinitif.Location = New System.Drawing.Point(12, 41)
        Me.infinitif.Name = "infinitif"
        Me.infinitif.Size = New System.Drawing.Size(79, 24)
        Me.infinitif.TabIndex = 1
        Me.infinitif.Text = "manger"
        '
        'radical
        '
        Me.radical.AutoSize = True
        Me.radical.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radical.Location = New System.Drawing.Point(166, 41)
        Me.radical.Name = "radical"
        Me.radical.Size = New System.Drawing.Size(60, 24)
        Me.radical.TabIndex = 2
        Me.radical.Text = "mang"
        '
        'present
        '
        Me.present.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.present.Location = New System.Drawing.Point(401, 153)
        Me.present.Name = "present"
        Me.present.Size = New System.Drawing.Size(137, 36)
        Me.present.TabIndex = 3
        Me.present.Text = "Présent"
        Me.present.UseVisualStyleBackColor = True
        '
        'Conjugaison
        '
        Me.Conjugaison.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conjugaison.Location = New System.Drawing.Point(5, 118)
        Me.Conjugaison.Name = "Conjugaison"
        Me.Conjugaison.Size = New System.Drawing.Size(390, 198)
        Me.Conjugaison.TabIndex = 4
        Me.Conjugaison.Text = ""
        '
        'imparfait
        '
        Me.imparfait.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imparfait.Location = New System.Drawing.Point(401, 195)
        Me.imparfait.Name = "imparfait"
        Me.imparfait.Size = New System.Drawing.Size(137, 36)
        Me.imparfait.TabIndex = 7
        Me.imparfait.Text = "Imparfait"
        Me.imparfait.UseVisualStyleBackColor = True
        '
        'futur
        '
        Me.futur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.futur.Location = New System.Drawing.Point(401, 237)
        Me.futur.Name = "futur"
        Me.futur.Size = New System.Drawing.Size(137, 36)
        Me.futur.TabIndex = 8
        Me.futur.Text = "Futur"
        Me.futur.UseVisualStyleBackColor = True
        '
        'imperatif
        '
        Me.imperatif.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imperatif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.imperatif.Location = New System.Drawing.Point(399, 323)
        Me.imperatif.Name = "imperatif"
        Me.imperatif.Size = New System.Drawing.Size(137, 36)
        Me.imperatif.TabIndex = 9
        Me.imperatif.Text = "Impératif"
        Me.imperatif.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(308, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 25)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Participe passé"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(166, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 25)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Radical"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Verbe"
        '
        'participe
        '
        Me.participe.AutoSize = True
        Me.participe.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.participe.Location = New System.Drawing.Point(308, 41)
        Me.participe.Name = "participe"
        Me.participe.Size = New System.Drawing.Size(72, 24)
        Me.participe.TabIndex = 33
        Me.participe.Text = "mangé"
        '
        'FuturAnterieur
        '
        Me.FuturAnterieur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FuturAnterieur.Location = New System.Drawing.Point(544, 237)
        Me.FuturAnterieur.Name = "FuturAnterieur"
        Me.FuturAnterieur.Size = New System.Drawing.Size(157, 36)
        Me.FuturAnterieur.TabIndex = 38
        Me.FuturAnterieur.Text = "Futur antérieur"
        Me.FuturAnterieur.UseVisualStyleBackColor = True
        '
        'PasseAnterieur
        '
        Me.PasseAnterieur.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseAnterieur.Location = New System.Drawing.Point(544, 279)
        Me.PasseAnterieur.Name = "PasseAnterieur"
        Me.PasseAnterieur.Size = New System.Drawing.Size(157, 36)
        Me.PasseAnterieur.TabIndex = 37
        Me.PasseAnterieur.Text = "Passé antérieur"
        Me.PasseAnterieur.UseVisualStyleBackColor = True
        '
        'PlusParfait
        '
        Me.PlusParfait.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlusParfait.Location = New System.Drawing.Point(543, 195)
        Me.PlusParfait.Name = "PlusParfait"
        Me.PlusParfait.Size = New System.Drawing.Size(157, 36)
        Me.PlusParfait.TabIndex = 36
        Me.PlusParfait.Text = "Plus que parfait"
        Me.PlusParfait.UseVisualStyleBackColor = True
        '
        'PasseCompose
        '
        Me.PasseCompose.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseCompose.Location = New System.Drawing.Point(543, 153)
        Me.PasseCompose.Name = "PasseCompose"
        Me.PasseCompose.Size = New System.Drawing.Size(157, 36)
        Me.PasseCompose.TabIndex = 35
        Me.PasseCompose.Text = "Passé composé"
        Me.PasseCompose.UseVisualStyleBackColor = True
        '
        'PasseSimple
        '
        Me.PasseSimple.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasseSimple.Location = New System.Drawing.Point(401, 279)
        Me.PasseSimple.Name = "PasseSimple"
        Me.PasseSimple.Size = New System.Drawing.Size(137, 36)
        Me.PasseSimple.TabIndex = 34
        Me.PasseSimple.Text = "Passé simple"
        Me.PasseSimple.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(485, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 25)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Autres verbes en -ger"
        '
        'Verbes
        '
        Me.Verbes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Verbes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Verbes.BackColor = System.Drawing.SystemColors.Info
        Me.Verbes.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Verbes.FormattingEnabled = True
        Me.Verbes.Items.AddRange(New Object() {"abréger", "abroger", "adjuger", "affliger", "agréger", "alléger", "allonger", "aménager", "arranger", "asperger", "assiéger", "avantager", "bouger ", "bridger ", "calorifuger  ", "centrifuger   ", "changer   ", "charger ", "converger  ", "corriger  ", "décharger ", "décourager ", "dédommager ", "dégager ", "dégorger", "déloger", "déménager ", "déneiger ", "départager", "déranger ", "déroger", "désagréger ", "désavantager", "désengager ", "désengorger ", "désobliger ", "dévisager ", "diriger ", "diverger ", "échanger ", "égorger ", "émarger ", "émerger", "emménager ", "encourager ", "endommager ", "engager ", "engorger ", "engranger ", "enneiger ", "enrager ", "envisager ", "éponger ", "ériger ", "étager", "exiger  ", "figer", "forger  ", "fourrager ", "fustiger", "gager ", "gamberger ", "gorger ", "grillager ", "gruger", "héberger", "hydrofuger", "ignifuger", "immerger ", "interroger", "infliger ", "juger ", "jauger ", "langer ", "limoger", "loger ", "longer ", "louanger ", "manger ", "méjuger ", "mélanger ", "ménager ", "mitiger", "nager ", "naufrager ", "négliger", "obliger ", "ombrager ", "outrager ", "ouvrager", "partager", "patauger ", "piéger", "piger ", "plonger ", "préjuger", "présager ", "prolonger ", "propager", "protéger ", "purger ", "rager ", "rallonger ", "ranger", "ravager ", "replonger ", "reloger ", "regorger ", "rédiger ", "recharger ", "réarranger", "ronger  ", "saccager", "siéger", "singer", "songer", "soulager", "submerger", "surcharger", "surprotéger", "transiger", "vendanger", "venger", "vidanger", "voltiger", "voyager"})
        Me.Verbes.Location = New System.Drawing.Point(474, 41)
        Me.Verbes.Name = "Verbes"
        Me.Verbes.Size = New System.Drawing.Size(200, 35)
        Me.Verbes.TabIndex = 56
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(401, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 30)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Indicatif"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PremierGroupeGer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 371)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Verbes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FuturAnterieur)
        Me.Controls.Add(Me.PasseAnterieur)
        Me.Controls.Add(Me.PlusParfait)
        Me.Controls.Add(Me.PasseCompose)
        Me.Controls.Add(Me.PasseSimple)
        Me.Controls.Add(Me.participe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.imperatif)
        Me.Controls.Add(Me.futur)
        Me.Controls.Add(Me.imparfait)
        Me.Controls.Add(Me.Conjugaison)
        Me.Controls.Add(Me.present)
        Me.Controls.Add(Me.radical)
        Me.Controls.Add(Me.infinitif)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PremierGroupeGer"
        Me.Text = "Verbes du premier groupe en ger"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents infinitif As System.Windows.Forms.Label
    Friend WithEvents radical As System.Windows.Forms.Label
    Friend WithEvents present As System.Windows.Forms.Button
    Friend WithEvents Conjugaison As System.Windows.Forms.RichTextBox
    Friend WithEvents imparfait As System.Windows.Forms.Button
    Friend WithEvents futur As System.Windows.Forms.Button
    Friend WithEvents imperatif As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents participe As System.Windows.Forms.Label
    Friend WithEvents FuturAnterieur As System.Windows.Forms.Button
    Friend WithEvents PasseAnterieur As System.Windows.Forms.Button
    Friend WithEvents PlusParfait As System.Windows.Forms.Button
    Friend WithEvents PasseCompose As System.Windows.Forms.Button
    Friend WithEvents PasseSimple As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Verbes As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
