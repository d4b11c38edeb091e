<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TroisiemeGroupeP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TroisiemeGroupeP))
        Me.ListeVerbesA = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesC = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesD = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesE = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesFGHIJ = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesLM = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesP = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesR = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesS = New System.Windows.Forms.ComboBox()
        Me.ListeVerbesT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ListeVerbesB = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ListeVerbesIJ = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListeVerbesNO = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ListeVerbesV = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListeVerbesA
        '
        Me.ListeVerbesA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesA.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesA.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesA.FormattingEnabled = True
        Me.ListeVerbesA.Items.AddRange(New Object() {"abattre --> battre", "absoudre --> absoudre", "abstraire --> traire", "accourir --> courir", "accroître --> croître", "accueillir --> cueillir", "acquérir --> acquérir", "adjoindre --> joindre", "admettre --> mettre", "aller --> aller", "apercevoir --> recevoir", "apparaître --> connaître", "appartenir --> venir ", "apprendre --> prendre", "assaillir --> assaillir", "asseoir --> asseoir", "astreindre --> peindre ", "atteindre --> peindre ", "attendre --> rendre "})
        Me.ListeVerbesA.Location = New System.Drawing.Point(15, 42)
        Me.ListeVerbesA.Name = "ListeVerbesA"
        Me.ListeVerbesA.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesA.Sorted = True
        Me.ListeVerbesA.TabIndex = 0
        '
        'ListeVerbesC
        '
        Me.ListeVerbesC.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesC.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesC.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesC.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesC.FormattingEnabled = True
        Me.ListeVerbesC.Items.AddRange(New Object() {"ceindre --> peindre ", "circonscrire --> écrire", "combattre --> battre", "commettre --> mettre", "comparaître --> connaître", "complaire --> plaire", "comprendre --> prendre", "compromettre --> mettre", "concevoir --> recevoir", "conclure --> conclure", "concourir --> courir", "condescendre --> rendre", "conduire --> conduire", "confire --> frire", "confondre --> rendre", "conjoindre --> joindre", "connaître --> connaître", "conquérir --> acquérir", "consentir --> sentir", "construire --> conduire", "contenir --> venir ", "contraindre --> craindre", "contredire --> dire", "contrefaire --> faire", "contrevenir --> venir", "convaincre --> vaincre ", "convenir --> venir", "convenir* --> venir", "correspondre --> rendre", "corrompre --> rompre", "coudre --> coudre", "courir --> courir", "couvrir --> couvrir", "craindre --> craindre", "croire --> croire", "croître --> croître", "cueillir --> cueillir", "cuire --> conduire"})
        Me.ListeVerbesC.Location = New System.Drawing.Point(15, 107)
        Me.ListeVerbesC.Name = "ListeVerbesC"
        Me.ListeVerbesC.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesC.TabIndex = 2
        '
        'ListeVerbesD
        '
        Me.ListeVerbesD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesD.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesD.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesD.FormattingEnabled = True
        Me.ListeVerbesD.Items.AddRange(New Object() {"débattre --> battre", "décevoir --> recevoir", "déconfire --> frire", "découdre --> coudre", "découvrir --> couvrir", "décrire --> écrire", "décroître --> croître", "dédire --> dire", "déduire --> conduire", "défaillir --> assaillir", "défaire --> faire", "défendre --> rendre ", "démentir --> sentir", "démettre --> mettre", "démordre --> rendre", "départir --> sentir", "dépeindre --> peindre ", "dépendre --> rendre", "déplaire --> plaire ", "désapprendre --> prendre", "descendre --> rendre", "desservir --> servir", "déteindre --> peindre ", "détendre --> rendre", "détenir --> venir ", "détordre --> rendre", "détruire --> conduire", "devenir* --> venir ", "devoir --> devoir", "dire --> dire", "disconvenir --> venir", "discourir --> courir", "disjoindre --> joindre", "disparaître --> connaître", "dissoudre  --> absoudre", "distendre --> rendre", "distordre --> rendre", "distraire --> traire", "dormir --> dormir"})
        Me.ListeVerbesD.Location = New System.Drawing.Point(274, 107)
        Me.ListeVerbesD.Name = "ListeVerbesD"
        Me.ListeVerbesD.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesD.Sorted = True
        Me.ListeVerbesD.TabIndex = 3
        '
        'ListeVerbesE
        '
        Me.ListeVerbesE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesE.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesE.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesE.FormattingEnabled = True
        Me.ListeVerbesE.Items.AddRange(New Object() {"éconduire --> conduire", "écrire --> écrire", "élire --> lire", "emboire --> boire", "émettre --> mettre", "émouvoir --> mouvoir", "encourir --> courir", "endormir --> dormir", "endormir* --> dormir", "enduire --> conduire", "enfreindre --> peindre ", "enjoindre --> joindre", "entendre --> rendre", "entreprendre --> prendre", "entretenir --> venir ", "entrevoir --> voir", "entrouvrir --> couvrir ", "épandre --> rendre", "équivaloir --> valoir ", "éteindre --> peindre ", "étendre --> rendre", "étreindre --> peindre ", "exclure --> conclure", "extraire --> traire"})
        Me.ListeVerbesE.Location = New System.Drawing.Point(15, 172)
        Me.ListeVerbesE.Name = "ListeVerbesE"
        Me.ListeVerbesE.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesE.TabIndex = 4
        '
        'ListeVerbesFGHIJ
        '
        Me.ListeVerbesFGHIJ.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesFGHIJ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesFGHIJ.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesFGHIJ.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesFGHIJ.FormattingEnabled = True
        Me.ListeVerbesFGHIJ.Items.AddRange(New Object() {"faire --> faire", "feindre --> peindre ", "fendre --> rendre", "fondre --> rendre", "frire --> frire", "fuir --> fuir", "geindre --> peindre "})
        Me.ListeVerbesFGHIJ.Location = New System.Drawing.Point(274, 172)
        Me.ListeVerbesFGHIJ.Name = "ListeVerbesFGHIJ"
        Me.ListeVerbesFGHIJ.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesFGHIJ.TabIndex = 5
        '
        'ListeVerbesLM
        '
        Me.ListeVerbesLM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesLM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesLM.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesLM.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesLM.FormattingEnabled = True
        Me.ListeVerbesLM.Items.AddRange(New Object() {"lire --> lire", "luire --> luire", "maintenir --> venir ", "malfaire --> faire", "méconnaître --> connaître", "médire --> dire", "mentir --> sentir", "mettre --> mettre", "mévendre --> rendre", "mordre --> rendre", "moudre --> moudre", "mourir --> mourir", "mouvoir --> mouvoir"})
        Me.ListeVerbesLM.Location = New System.Drawing.Point(274, 237)
        Me.ListeVerbesLM.Name = "ListeVerbesLM"
        Me.ListeVerbesLM.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesLM.TabIndex = 7
        '
        'ListeVerbesP
        '
        Me.ListeVerbesP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesP.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesP.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesP.FormattingEnabled = True
        Me.ListeVerbesP.Items.AddRange(New Object() {"paraître --> connaître", "parcourir --> courir", "parfaire --> faire", "parvenir* --> venir", "partir* --> sentir ", "peindre --> peindre", "pendre --> rendre", "percevoir --> recevoir", "perdre --> rendre", "permettre --> mettre", "plaindre --> craindre", "plaire --> plaire", "poindre --> joindre", "pondre --> rendre", "pourfendre --> rendre", "pouvoir --> pouvoir", "poursuivre --> suivre", "prédire --> dire", "prendre --> prendre", "prescrire --> écrire", "pressentir --> sentir", "prétendre --> rendre", "prévaloir --> valoir ", "prévenir --> venir ", "prévoir --> voir", "produire --> conduire", "promettre --> mettre", "promouvoir --> mouvoir", "proscrire --> écrire", "provenir* --> venir"})
        Me.ListeVerbesP.Location = New System.Drawing.Point(274, 302)
        Me.ListeVerbesP.Name = "ListeVerbesP"
        Me.ListeVerbesP.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesP.TabIndex = 9
        '
        'ListeVerbesR
        '
        Me.ListeVerbesR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesR.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesR.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesR.FormattingEnabled = True
        Me.ListeVerbesR.Items.AddRange(New Object() {"rabattre --> battre", "rasseoir --> asseoir", "réadmettre --> mettre", "réapparaître --> connaître", "réapprendre --> prendre", "rebattre --> battre", "rebouillir --> bouillir", "recevoir --> recevoir", "reclure --> conclure", "reconduire --> conduire", "reconnaître --> connaître", "reconquérir --> acquérir", "reconstruire --> conduire", "recoudre --> coudre", "recourir --> courir", "recouvrir --> couvrir", "récrire --> écrire ", "recroître --> croître", "recueillir --> cueillir", "recuire --> conduire", "redécouvrir --> couvrir", "redéfaire --> faire", "redescendre --> rendre", "redevenir* --> venir ", "redevoir --> devoir", "redire --> dire", "redormir --> dormir", "réduire --> conduire", "réécrire --> écrire ", "réélire --> lire", "réentendre --> rendre", "refaire --> faire", "refendre --> rendre", "refondre --> rendre", "réinscrire --> écrire", "réintroduire --> conduire", "rejoindre --> joindre", "relire --> lire", "reluire --> luire", "remettre --> mettre", "remordre --> rendre", "remoudre --> moudre", "renaître# --> naître ", "rendormir --> dormir", "rendre --> rendre", "renduire --> conduire", "rentrouvrir --> couvrir", "répandre --> rendre", "reparaître --> connaître", "repartir* --> sentir", "repeindre --> peindre ", "rependre --> rendre", "reperdre --> rendre", "répondre --> rendre", "reprendre --> prendre", "reproduire --> conduire", "requérir --> acquérir", "ressentir --> sentir", "resservir --> servir", "résoudre  --> absoudre", "ressortir* --> sentir", "restreindre --> peindre", "reteindre --> peindre ", "retendre --> rendre", "retenir --> venir ", "retondre --> rendre", "retordre --> rendre", "retraduire --> conduire", "retraire --> traire", "retranscrire --> écrire", "retransmettre --> mettre", "revendre --> rendre", "revenir* --> venir ", "revivre --> vivre", "revoir --> voir", "revouloir --> vouloir", "rire --> rire", "rompre --> rompre", "rouvrir --> couvrir"})
        Me.ListeVerbesR.Location = New System.Drawing.Point(17, 367)
        Me.ListeVerbesR.Name = "ListeVerbesR"
        Me.ListeVerbesR.Size = New System.Drawing.Size(242, 30)
        Me.ListeVerbesR.TabIndex = 10
        '
        'ListeVerbesS
        '
        Me.ListeVerbesS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesS.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesS.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesS.FormattingEnabled = True
        Me.ListeVerbesS.Items.AddRange(New Object() {"satisfaire --> faire", "savoir --> savoir", "secourir -->  courir", "séduire --> conduire", "sentir --> sentir", "servir --> servir", "sortir* --> sentir", "souffrir --> couvrir", "soumettre --> mettre", "sourire --> rire ", "souscrire --> écrire", "sous-entendre --> rendre", "sous-tendre --> rendre", "soustraire --> traire", "soutenir --> venir ", "subvenir --> venir ", "suivre --> suivre", "surprendre --> prendre", "survenir* --> venir ", "survivre --> vivre", "suspendre --> rendre "})
        Me.ListeVerbesS.Location = New System.Drawing.Point(274, 367)
        Me.ListeVerbesS.Name = "ListeVerbesS"
        Me.ListeVerbesS.Size = New System.Drawing.Size(243, 30)
        Me.ListeVerbesS.TabIndex = 11
        '
        'ListeVerbesT
        '
        Me.ListeVerbesT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesT.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesT.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesT.FormattingEnabled = True
        Me.ListeVerbesT.Items.AddRange(New Object() {"taire --> plaire", "teindre --> peindre ", "tendre --> rendre", "tenir --> venir", "tondre --> rendre ", "tordre --> rendre ", "traduire --> conduire", "traire --> traire", "transcrire --> écrire", "transmettre --> mettre", "transparaître --> connaître", "tressaillir --> assaillir"})
        Me.ListeVerbesT.Location = New System.Drawing.Point(17, 432)
        Me.ListeVerbesT.Name = "ListeVerbesT"
        Me.ListeVerbesT.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesT.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(122, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 19)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(122, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 19)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "C"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(378, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 19)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "D"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(122, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 19)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "E"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(364, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 19)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "F - G"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(364, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 19)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "L - M"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(378, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 19)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "P"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(122, 345)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 19)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "R"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(378, 345)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 19)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "S"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(122, 410)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 19)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "T"
        '
        'ListeVerbesB
        '
        Me.ListeVerbesB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesB.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesB.FormattingEnabled = True
        Me.ListeVerbesB.Items.AddRange(New Object() {"battre --> battre", "boire --> boire", "bouillir --> bouillir", "braire --> traire"})
        Me.ListeVerbesB.Location = New System.Drawing.Point(274, 42)
        Me.ListeVerbesB.Name = "ListeVerbesB"
        Me.ListeVerbesB.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesB.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(378, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 19)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "B"
        '
        'ListeVerbesIJ
        '
        Me.ListeVerbesIJ.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesIJ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesIJ.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesIJ.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesIJ.FormattingEnabled = True
        Me.ListeVerbesIJ.Items.AddRange(New Object() {"inclure --> conclure", "induire --> conduire", "inscrire --> écrire", "instruire --> conduire", "interdire --> dire", "interrompre --> rompre", "intervenir --> venir ", "introduire --> conduire", "joindre --> joindre"})
        Me.ListeVerbesIJ.Location = New System.Drawing.Point(15, 237)
        Me.ListeVerbesIJ.Name = "ListeVerbesIJ"
        Me.ListeVerbesIJ.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesIJ.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(108, 213)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 19)
        Me.Label12.TabIndex = 83
        Me.Label12.Text = "I - J"
        '
        'ListeVerbesNO
        '
        Me.ListeVerbesNO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesNO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesNO.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesNO.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesNO.FormattingEnabled = True
        Me.ListeVerbesNO.Items.AddRange(New Object() {"naître --> naître", "nuire --> luire", "obtenir --> venir", "offrir --> couvrir", "oindre --> joindre", "omettre --> mettre", "ouvrir --> couvrir"})
        Me.ListeVerbesNO.Location = New System.Drawing.Point(15, 302)
        Me.ListeVerbesNO.Name = "ListeVerbesNO"
        Me.ListeVerbesNO.Size = New System.Drawing.Size(244, 30)
        Me.ListeVerbesNO.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(108, 279)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 19)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "N - O"
        '
        'ListeVerbesV
        '
        Me.ListeVerbesV.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ListeVerbesV.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ListeVerbesV.BackColor = System.Drawing.SystemColors.Info
        Me.ListeVerbesV.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListeVerbesV.FormattingEnabled = True
        Me.ListeVerbesV.Items.AddRange(New Object() {"vaincre --> vaincre", "valoir --> valoir", "vendre --> rendre ", "venir* --> venir", "vivre --> vivre", "voir --> voir", "vouloir --> vouloir"})
        Me.ListeVerbesV.Location = New System.Drawing.Point(274, 432)
        Me.ListeVerbesV.Name = "ListeVerbesV"
        Me.ListeVerbesV.Size = New System.Drawing.Size(242, 30)
        Me.ListeVerbesV.Sorted = True
        Me.ListeVerbesV.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(378, 410)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 19)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = " V"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListeVerbesB)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesA)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesV)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesT)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesC)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesS)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesNO)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesR)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesD)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesIJ)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesP)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesE)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesFGHIJ)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ListeVerbesLM)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(531, 489)
        Me.GroupBox1.TabIndex = 91
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choisir un verbe"
        '
        'TroisiemeGroupeP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 512)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TroisiemeGroupeP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verbes du troisième groupe"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListeVerbesA As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesC As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesD As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesE As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesFGHIJ As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesLM As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesP As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesR As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesS As System.Windows.Forms.ComboBox
    Friend WithEvents ListeVerbesT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ListeVerbesB As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ListeVerbesIJ As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ListeVerbesNO As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ListeVerbesV As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
