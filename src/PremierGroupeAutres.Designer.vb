<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PremierGroupeAutres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PremierGroupeAutres))
        Me.EtEx = New System.Windows.Forms.Button()
        Me.ElerEx = New System.Windows.Forms.Button()
        Me.verbeEter = New System.Windows.Forms.Button()
        Me.verbeEler = New System.Windows.Forms.Button()
        Me.verbeYer = New System.Windows.Forms.Button()
        Me.verbeCer = New System.Windows.Forms.Button()
        Me.verbeGer = New System.Windows.Forms.Button()
        Me.verbesEer = New System.Windows.Forms.Button()
        Me.verbesEEer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'EtEx
        '
        Me.EtEx.BackgroundImage = CType(resources.GetObject("EtEx.BackgroundImage"), System.Drawing.Image)
        Me.EtEx.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EtEx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EtEx.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EtEx.Location = New System.Drawing.Point(211, 217)
        Me.EtEx.Name = "EtEx"
        Me.EtEx.Size = New System.Drawing.Size(161, 80)
        Me.EtEx.TabIndex = 96
        Me.EtEx.UseVisualStyleBackColor = True
        '
        'ElerEx
        '
        Me.ElerEx.BackgroundImage = CType(resources.GetObject("ElerEx.BackgroundImage"), System.Drawing.Image)
        Me.ElerEx.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.ElerEx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ElerEx.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElerEx.Location = New System.Drawing.Point(211, 115)
        Me.ElerEx.Name = "ElerEx"
        Me.ElerEx.Size = New System.Drawing.Size(161, 80)
        Me.ElerEx.TabIndex = 95
        Me.ElerEx.UseVisualStyleBackColor = True
        '
        'verbeEter
        '
        Me.verbeEter.BackgroundImage = CType(resources.GetObject("verbeEter.BackgroundImage"), System.Drawing.Image)
        Me.verbeEter.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.verbeEter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbeEter.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbeEter.Location = New System.Drawing.Point(21, 217)
        Me.verbeEter.Name = "verbeEter"
        Me.verbeEter.Size = New System.Drawing.Size(161, 80)
        Me.verbeEter.TabIndex = 94
        Me.verbeEter.UseVisualStyleBackColor = True
        '
        'verbeEler
        '
        Me.verbeEler.BackgroundImage = CType(resources.GetObject("verbeEler.BackgroundImage"), System.Drawing.Image)
        Me.verbeEler.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.verbeEler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbeEler.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbeEler.Location = New System.Drawing.Point(21, 115)
        Me.verbeEler.Name = "verbeEler"
        Me.verbeEler.Size = New System.Drawing.Size(161, 80)
        Me.verbeEler.TabIndex = 93
        Me.verbeEler.UseVisualStyleBackColor = True
        '
        'verbeYer
        '
        Me.verbeYer.BackgroundImage = CType(resources.GetObject("verbeYer.BackgroundImage"), System.Drawing.Image)
        Me.verbeYer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.verbeYer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbeYer.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbeYer.Location = New System.Drawing.Point(21, 320)
        Me.verbeYer.Name = "verbeYer"
        Me.verbeYer.Size = New System.Drawing.Size(161, 46)
        Me.verbeYer.TabIndex = 92
        Me.verbeYer.UseVisualStyleBackColor = True
        '
        'verbeCer
        '
        Me.verbeCer.BackgroundImage = CType(resources.GetObject("verbeCer.BackgroundImage"), System.Drawing.Image)
        Me.verbeCer.FlatAppearance.BorderColor = System.Drawing.Color.Fuchsia
        Me.verbeCer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbeCer.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbeCer.Location = New System.Drawing.Point(211, 43)
        Me.verbeCer.Name = "verbeCer"
        Me.verbeCer.Size = New System.Drawing.Size(161, 46)
        Me.verbeCer.TabIndex = 91
        Me.verbeCer.UseVisualStyleBackColor = True
        '
        'verbeGer
        '
        Me.verbeGer.BackgroundImage = CType(resources.GetObject("verbeGer.BackgroundImage"), System.Drawing.Image)
        Me.verbeGer.FlatAppearance.BorderColor = System.Drawing.Color.Fuchsia
        Me.verbeGer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbeGer.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbeGer.Location = New System.Drawing.Point(21, 43)
        Me.verbeGer.Name = "verbeGer"
        Me.verbeGer.Size = New System.Drawing.Size(161, 46)
        Me.verbeGer.TabIndex = 90
        Me.verbeGer.UseVisualStyleBackColor = True
        '
        'verbesEer
        '
        Me.verbesEer.BackgroundImage = CType(resources.GetObject("verbesEer.BackgroundImage"), System.Drawing.Image)
        Me.verbesEer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.verbesEer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbesEer.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbesEer.Location = New System.Drawing.Point(211, 320)
        Me.verbesEer.Name = "verbesEer"
        Me.verbesEer.Size = New System.Drawing.Size(161, 46)
        Me.verbesEer.TabIndex = 97
        Me.verbesEer.UseVisualStyleBackColor = True
        '
        'verbesEEer
        '
        Me.verbesEEer.BackgroundImage = CType(resources.GetObject("verbesEEer.BackgroundImage"), System.Drawing.Image)
        Me.verbesEEer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.verbesEEer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.verbesEEer.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verbesEEer.Location = New System.Drawing.Point(21, 394)
        Me.verbesEEer.Name = "verbesEEer"
        Me.verbesEEer.Size = New System.Drawing.Size(161, 46)
        Me.verbesEEer.TabIndex = 98
        Me.verbesEEer.UseVisualStyleBackColor = True
        '
        'PremierGroupeAutres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 460)
        Me.Controls.Add(Me.verbesEEer)
        Me.Controls.Add(Me.verbesEer)
        Me.Controls.Add(Me.EtEx)
        Me.Controls.Add(Me.ElerEx)
        Me.Controls.Add(Me.verbeEter)
        Me.Controls.Add(Me.verbeEler)
        Me.Controls.Add(Me.verbeYer)
        Me.Controls.Add(Me.verbeCer)
        Me.Controls.Add(Me.verbeGer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PremierGroupeAutres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verbes particuliers du premier groupe"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents EtEx As Button
    Friend WithEvents ElerEx As Button
    Friend WithEvents verbeEter As Button
    Friend WithEvents verbeEler As Button
    Friend WithEvents verbeYer As Button
    Friend WithEvents verbeCer As Button
    Friend WithEvents verbeGer As Button
    Friend WithEvents verbesEer As Button
    Friend WithEvents verbesEEer As Button
End Class
