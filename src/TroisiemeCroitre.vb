''' <summary>
''' Conjugates a verb, either picked in the Verbes list or taken from Aconjuguer when the window is
''' activated, and shows one tense per button in the Conjugaison box. Choosing a verb fills
''' infinitif, radical, participe and premiereL. Each tense handler then builds its lines from the
''' pronoun table, the radical or participle, and a fixed array of endings, and writes them into
''' Conjugaison. Simple tenses colour each ending red by finding the line breaks. Compound tenses
''' colour each auxiliary blue by searching for its text. A verb must be set before a tense button
''' produces meaningful lines.
''' </summary>
Public Class TroisiemeCroitre
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is chosen; the simple-tense handlers
    ''' read it to decide on the elided first-person pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer last applied by the Activated handler; it starts as Nothing, so the
    ''' first differing value is applied.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Entries 0 to 5 are the six persons and entry 6 is the elided "j' "; the trailing tabs pad
    ''' each pronoun so the verb forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    '-----------------Indicatif ------------------------'

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded with spaces to seven characters so the highlight loop below can
        ' colour a fixed width.
        Dim terminaison() As String = {"oîs    ", "oîs    ", "oît    ", "oissons", "oissez ", "oissent"}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            ' Only the first person (i = 0) switches to pronom(6), and only for a lowercase a, e,
            ' i, o, u or é; any other first letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then      'est-ce que le verbe commence par une voyelle ?
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim c As Integer = 1
        Do While c <> 0
            ' InStr is one-based and starts one past the previous line break, so each pass finds
            ' the next one; the last line also ends with vbCrLf, so all six lines get coloured.
            c = InStr(c + 1, Conjugaison.Text, vbLf)    'on cherche la première occurence de "vbLf"  après la position de c
            If c = 0 Then Exit Do
            ' The box stores each line break as a single line feed, so with the feed at one-based
            ' c, the seven ending characters sit at zero-based c-8 to c-2, which is exactly
            ' Select(c-8, 7).
            Me.Conjugaison.Select(c - 8, 7)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' These endings are padded to nine characters, matching Select(c-10, 9) below.
        Dim terminaison() As String = {"oissais  ", "oissais  ", "oissait  ", "oissions ", "oissiez  ", "oissaient"}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then      'est-ce que le verbe commence par une voyelle ?
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim c As Integer = 1
        Do While c <> 0
            c = InStr(c + 1, Conjugaison.Text, vbLf)    'on cherche la première occurence de "vbLf"  après la position de c
            If c = 0 Then Exit Do
            ' For a line feed at one-based position 40, this selects zero-based 30 to 38, the nine
            ' characters just before the feed.
            Me.Conjugaison.Select(c - 10, 9)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Seven-character endings, so the highlight uses the same offsets as the present tense.
        Dim terminaison() As String = {"oîtrai ", "oîtras ", "oîtra  ", "oîtrons", "oîtrez ", "oîtront"}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then      'est-ce que le verbe commence par une voyelle ?
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim c As Integer = 1
        Do While c <> 0
            c = InStr(c + 1, Conjugaison.Text, vbLf)    'on cherche la première occurence de "vbLf"  après la position de c
            If c = 0 Then Exit Do
            Me.Conjugaison.Select(c - 8, 7)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    '---------------Impératif --------------------------'
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Three forms with no pronouns, so no elision test is needed and each line is just radical
        ' plus ending.
        Dim terminaison() As String = {"oîs    ", "oissons", "oissez "}
        Dim texte As String = ""
        For i As Integer = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim c As Integer = 1
        Do While c <> 0
            c = InStr(c + 1, Conjugaison.Text, vbLf)    'on cherche la première occurence de "vbLf"  après la position de c
            If c = 0 Then Exit Do
            Me.Conjugaison.Select(c - 8, 7)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Five-character endings, matched by Select(c-6, 5) in the loop below.
        Dim terminaison() As String = {"ûs   ", "ûs   ", "ût   ", "ûmes ", "ûtes ", "ûrent"}
        Dim p As String
        p = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim texte As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then      'est-ce que le verbe commence par une voyelle ?
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim c As Integer = 1
        Do While c <> 0
            c = InStr(c + 1, Conjugaison.Text, vbLf)    'on cherche la première occurence de "vbLf"  après la position de c
            If c = 0 Then Exit Do
            Me.Conjugaison.Select(c - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field; it starts with "j' " because every auxiliary used here
        ' begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim c, longeur As Integer
        c = 1
        For i As Integer = 0 To 5
            ' Each search starts just after the previous match, so the six auxiliaries are found
            ' in order, one per line; vbBinaryCompare makes the match case-exact, and c-1 turns
            ' the one-based result into Select's zero-based start.
            c = InStr(c + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longeur = terminaison(i).Length
            Me.Conjugaison.Select(c - 1, longeur)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout and blue highlight as the passé composé, with a different set of auxiliary
        ' forms.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim c, longeur As Integer
        c = 1
        For i As Integer = 0 To 5
            c = InStr(c + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longeur = terminaison(i).Length
            Me.Conjugaison.Select(c - 1, longeur)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same scheme again; the highlighted length follows each string's own length, so forms of
        ' different widths need no fixed offset.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim c, longeur As Integer
        c = 1
        For i As Integer = 0 To 5
            c = InStr(c + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longeur = terminaison(i).Length
            Me.Conjugaison.Select(c - 1, longeur)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same scheme with the future auxiliary forms; the trailing space is part of each search
        ' string.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String = ""
        For i As Integer = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim c, longeur As Integer
        c = 1
        For i As Integer = 0 To 5
            c = InStr(c + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longeur = terminaison(i).Length
            Me.Conjugaison.Select(c - 1, longeur)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected list item becomes the infinitive, and the other fields are derived from it.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last five characters, so the infinitive needs at least five; a nine-character
        ' infinitive keeps its first four as the radical.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5) 'trouver le radical d'un mot
        ' The participle is the radical plus "û"; the compound tenses print it after the
        ' auxiliary.
        participe.Text = radical.Text & "û"
        ' The first letter is stored so the simple tenses can choose between "je" and "j' ".
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Runs every time the window is activated, but sets the verb to Aconjuguer only when that
    ''' value has changed, so a choice made in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeCroitre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Leaving early here keeps the verb picked in Verbes when the window is reactivated with
        ' the same Aconjuguer value.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives radical, participle and first letter the same way as the list handler, so both
        ' ways of choosing a verb give identical results.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5) 'trouver le radical d'un mot
        participe.Text = radical.Text & "û"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
