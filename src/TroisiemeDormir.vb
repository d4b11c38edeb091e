''' <summary>
''' Conjugates one verb pattern into six tenses shown in the Conjugaison box. A verb reaches the
''' form either from a pick in the Verbes list or from the shared Aconjuguer value when the form is
''' activated. Both paths derive the same radical, participle and first letter. Each tense button
''' then rebuilds the box from that state: simple tenses join a pronoun, the radical and a padded
''' ending and color the ending red. Compound tenses join a pronoun, an auxiliary and the participle
''' and color the auxiliary blue.
''' </summary>
Public Class TroisiemeDormir
    ''' <summary>
    ''' premiereL holds the first letter of the infinitive, which the simple tenses test to choose
    ''' the elided pronoun; derniereL holds the last letter of the selected entry.
    ''' </summary>
    Private premiereL, derniereL As String
    ''' <summary>
    ''' Last Aconjuguer value shown, so that activation reloads the verb only when that value
    ''' changes.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the verb column lines up; index 6 is the elided form used in place
    ''' of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Endings are padded with spaces to exactly four characters, which lets the coloring loop
        ' below find each one at a fixed offset from the line break.
        Dim t() As String = {"s   ", "s   ", "t   ", "mons", "mez ", "ment"}
        Dim y, texte As String
        Dim c, d As Integer
        texte = ""
        c = 0
        Do
            ' Only the first person (c = 0) elides, and only for the lowercase letters a, e, i, o,
            ' u and é.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
                y = pronom(6) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            Else
                y = pronom(c) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            End If
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        ' Each pass finds the next line feed, searching one past the previous one, and stops when
        ' InStr returns 0.
        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, vbLf)
            If d = 0 Then
                Exit Do
            End If
            ' InStr is 1-based, so d - 5 as a 0-based start with length 4 covers the four ending
            ' characters that sit just before the line break.
            Conjugaison.Select(d - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Six-character endings here need the offset d - 7 and the length 6 used below; changing
        ' the padding means changing both.
        Dim t() As String = {"mais  ", "mais  ", "mait  ", "mions ", "miez  ", "maient"}
        Dim c, d As Integer
        Dim y, texte As String
        texte = ""

        c = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
                y = pronom(6) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            Else
                y = pronom(c) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            End If
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, vbLf)
            If d = 0 Then
                Exit Do
            End If
            ' Same scheme as the present, widened to six characters: the padded ending just before
            ' each line break turns red.
            Conjugaison.Select(d - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' For a radical like "dor", these give "dormirai" through "dormiront".
        Dim t() As String = {"mirai ", "miras ", "mira  ", "mirons", "mirez ", "miront"}
        Dim c, d As Integer
        Dim y, texte As String
        texte = ""

        c = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
                y = pronom(6) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            Else
                y = pronom(c) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            End If
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, vbLf)
            If d = 0 Then
                Exit Do
            End If
            Conjugaison.Select(d - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds three bare forms without pronouns, e.g. "dors", "dormons", "dormez" from the radical
    ''' "dor".
    ''' </summary>
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim t() As String = {"s   ", "mons", "mez "}
        Dim c, d As Integer
        Dim y, texte As String
        texte = ""
        c = 0
        Do
            y = radical.Text & t(c) & vbCrLf
            texte = texte & y
            c = c + 1
        Loop While c <= 2
        Conjugaison.Text = texte
        d = 1
        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, vbLf)
            If d = 0 Then
                Exit Do
            End If
            Conjugaison.Select(d - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Six-character endings joined to the full radical, e.g. "dor" + "mîmes".
        Dim t() As String = {"mis   ", "mis   ", "mit   ", "mîmes ", "mîtes ", "mirent"}
        Dim c, d As Integer
        Dim rad, y, texte As String
        rad = radical.Text.Substring(0, Len(radical.Text) - 1)
        texte = ""
        c = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
                y = pronom(6) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            Else
                y = pronom(c) & vbTab & radical.Text & t(c) & vbCrLf
                texte = texte & y
            End If
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, vbLf)
            If d = 0 Then
                Exit Do
            End If
            Conjugaison.Select(d - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' The first pronoun is always the elided form because every auxiliary form of avoir used
        ' here starts with a vowel.
        Dim t() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim texte, couleur As String
        Dim c, d As Integer
        texte = ""
        c = 0
        Do
            texte = texte & t(c) & vbTab & auxiliaire(c) & participe.Text & vbCrLf
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1

        ' Each search starts one past the previous match, so the six auxiliaries are found in line
        ' order; Select(d - 1, ...) turns the 1-based InStr result into a 0-based start.
        For c = 0 To 5
            couleur = auxiliaire(c)
            d = InStr(d + 1, Conjugaison.Text, couleur)
            Dim derniereLettre As Integer = couleur.Length
            Conjugaison.Select(d - 1, derniereLettre)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' "avais " appears twice; the second search starts past the first match, so it lands on
        ' the second line instead of recoloring the first.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim t() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte, couleur As String
        Dim c, d As Integer
        texte = ""
        c = 0
        Do
            texte = texte & t(c) & vbTab & auxiliaire(c) & participe.Text & vbCrLf
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1

        For c = 0 To 5
            couleur = auxiliaire(c)
            d = InStr(d + 1, Conjugaison.Text, couleur)
            Dim derniereLettre As Integer = couleur.Length
            Conjugaison.Select(d - 1, derniereLettre)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same compound layout as the passé composé, with the auxiliary in the passé simple.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim t() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte, couleur As String
        Dim c, d As Integer
        texte = ""
        c = 0
        Do
            texte = texte & t(c) & vbTab & auxiliaire(c) & participe.Text & vbCrLf
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        For c = 0 To 5
            couleur = auxiliaire(c)
            d = InStr(d + 1, Conjugaison.Text, couleur)
            Dim derniereLettre As Integer = couleur.Length
            Conjugaison.Select(d - 1, derniereLettre)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same compound layout, with the auxiliary in the futur simple.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim t() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte, couleur As String
        Dim c, d As Integer
        texte = ""
        c = 0
        Do
            texte = texte & t(c) & vbTab & auxiliaire(c) & participe.Text & vbCrLf
            c = c + 1
        Loop While c <= 5
        Conjugaison.Text = texte
        d = 1
        For c = 0 To 5
            couleur = auxiliaire(c)
            d = InStr(d + 1, Conjugaison.Text, couleur)
            Dim derniereLettre As Integer = couleur.Length
            Conjugaison.Select(d - 1, derniereLettre)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged

        Dim leVerbe As String = Verbes.SelectedItem.ToString
        ' Reading the last character requires a non-empty entry.
        derniereL = leVerbe.Substring(Len(leVerbe) - 1, 1)
        'Si derniereL = "*", c'est un verbe impersonnel et il revient à supprimer la dernière lettre de l'affichage du verbe (l'astérisque)
        If derniereL = "*" Then
            infinitif.Text = leVerbe.Substring(0, Len(Verbes.SelectedItem) - 1)
        Else
            infinitif.Text = leVerbe
        End If
        ' Drops the last three letters of the infinitive, so "dormir" gives "dor" and the
        ' participle below becomes "dormi"; the infinitive must have at least three characters.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "mi"
        'Pour décider si la première lettre de l'infinitif est une voyelle
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Nothing runs at load; the verb is set up in Activated.
    ''' </summary>
    Private Sub TroisiemeDormir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub TroisiemeDormir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs on every activation, but the labels are rebuilt from Aconjuguer only when it
        ' has changed since the last time, so a verb chosen in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the derivation so that later activations with the same value keep
        ' whatever the user has picked since.
        dernierAconjuguer = Aconjuguer
        Dim leVerbe As String = Aconjuguer
        derniereL = leVerbe.Substring(Len(leVerbe) - 1, 1)
        'Si derniere = "*", c'est un verbe impersonnel et il revient à supprimer la dernière lettre de l'affichage du verbe (l'astérisque)
        If derniereL = "*" Then
            infinitif.Text = leVerbe.Substring(0, Len(Aconjuguer) - 1)
        Else
            infinitif.Text = leVerbe
        End If
        ' Derives radical, participle and first letter exactly as the Verbes handler does, so both
        ' ways in leave the tense buttons the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "mi"
        'Pour décider si la première lettre de l'infinitif est une voyelle
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

End Class
