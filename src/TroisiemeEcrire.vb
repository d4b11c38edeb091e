''' <summary>
''' Shows conjugation tables for a verb and colours the part that changes from row to row. The verb
''' comes either from a pick in the Verbes list or from Aconjuguer when the form is activated, and
''' both paths fill infinitif, radical and participe and store the first letter in premiereL. Each
''' tense button rebuilds Conjugaison from scratch. Simple tenses join a pronoun, radical.Text and a
''' padded ending, then colour the ending red by its position. Compound tenses join a pronoun, an
''' auxiliary and participe.Text, then colour the auxiliary blue by searching for it.
''' </summary>
Public Class TroisiemeEcrire
    ''' <summary>
    ''' First character of the infinitive. It is compared case-sensitively with six lowercase vowels
    ''' to decide whether row 0 uses the elided "j' ".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of Aconjuguer loaded by the Activated handler. It starts unset, so the first
    ''' activation with a different value loads it.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0–5 are the six persons, and index 6 is the elided first person used in place of
    ''' index 0. The trailing tabs pad the shorter pronouns so the verb column lines up after the
    ''' extra vbTab added on each row.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded with spaces to exactly four characters, because the colouring loop
        ' below selects a fixed four characters on every line.
        Dim terminaison() As String = {"s   ", "s   ", "t   ", "vons", "vez ", "vent"}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            ' Only row 0 can elide. For example, infinitive "écrire" gives premiereL "é", so row 0
            ' reads "j'" followed by "écris". Uppercase vowels and h do not match.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else : Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = Texte
        Dim a As Integer
        a = 1
        Do While a <> 0
            ' InStr is 1-based, so a is the 1-based position of the next line feed. Searching from
            ' a+1 moves past the previous one, and a result of 0 means none are left, which ends
            ' the loop.
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit Do
            ' Select is 0-based, so start a-5 with length 4 covers the four characters just before
            ' the line feed, which is the padded ending. With a line feed at position 20, indices
            ' 15–18 turn red.
            Conjugaison.Select(a - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are padded to six characters to match the six-character selection below.
        Dim terminaison() As String = {"vais  ", "vais  ", "vait  ", "vions ", "viez  ", "vaient"}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else : Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = Texte
        Dim a As Integer
        a = 1
        Do While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit Do
            ' Selects six characters before each line feed, matching the six-character padding of
            ' the imparfait endings.
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Four characters each, so the same four-character colouring as the present tense applies.
        Dim terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else : Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = Texte
        Dim a As Integer
        a = 1
        Do While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit Do
            Conjugaison.Select(a - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three rows (tu, nous, vous) and no pronouns, so no elision check is
        ' needed.
        Dim terminaison() As String = {"s   ", "vons", "vez "}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 2 Step 1
            Texte = Texte & radical.Text & terminaison(i) & vbCrLf
        Next i
        Conjugaison.Text = Texte
        Dim a As Integer
        a = 1
        Do While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit Do
            Conjugaison.Select(a - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Padded to six characters to match the Select(a - 7, 6) below.
        Dim terminaison() As String = {"vis   ", "vis   ", "vit   ", "vîmes ", "vîtes ", "virent"}
        Dim Texte, racine As String
        racine = radical.Text.Substring(0, Len(radical.Text) - 1)
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else : Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = Texte
        Dim a As Integer
        a = 1
        Do While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit Do
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Auxiliary forms of unequal length are fine here, because the colouring searches for each
        ' form instead of counting back from the line end.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array shadows the class field. Row 0 is always "j' " because every auxiliary
        ' form in this method starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = Texte
        Dim a, b As Integer
        a = 1
        For j As Integer = 0 To 5 Step 1
            ' Each search starts just past the previous match, so the six forms are found in row
            ' order. The selected length b includes the trailing space.
            a = InStr(a + 1, Conjugaison.Text, terminaison(j))
            b = terminaison(j).Length
            ' InStr returns a 1-based position, so a - 1 converts it for the 0-based Select.
            Conjugaison.Select(a - 1, b)
            Conjugaison.SelectionColor = Color.Blue
        Next j


    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with imperfect auxiliary forms located by search
        ' rather than by padding.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = Texte
        Dim a, b As Integer
        a = 1
        For j As Integer = 0 To 5 Step 1
            a = InStr(a + 1, Conjugaison.Text, terminaison(j))
            b = terminaison(j).Length
            Conjugaison.Select(a - 1, b)
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Passé simple forms of the auxiliary, all starting with a vowel, so row 0 keeps "j' ".
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = Texte
        Dim a, b As Integer
        a = 1
        For j As Integer = 0 To 5 Step 1
            a = InStr(a + 1, Conjugaison.Text, terminaison(j))
            b = terminaison(j).Length
            Conjugaison.Select(a - 1, b)
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future forms of the auxiliary, coloured by the same in-order search.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        For i As Integer = 0 To 5 Step 1
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = Texte
        Dim a, b As Integer
        a = 1
        For j As Integer = 0 To 5 Step 1
            a = InStr(a + 1, Conjugaison.Text, terminaison(j))
            b = terminaison(j).Length
            Conjugaison.Select(a - 1, b)
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub
    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub
    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected item's text becomes the infinitive, and the next three fields are derived
        ' from it.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last two letters, so "écrire" gives "écri". Substring throws if the infinitive
        ' has fewer than two characters.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' The participle is the radical plus "t", so "écri" gives "écrit".
        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    Private Sub TroisiemeEcrire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' This runs every time the form is activated, not only when it is first shown. It
        ' recomputes the same fields as a pick in the verb list, only when Aconjuguer has changed.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the fields are set, so the next activation with the same value returns
        ' early and leaves the fields untouched.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub


End Class
