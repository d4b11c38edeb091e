' Builds French conjugation tables for verbs whose stem is the infinitive minus its last four
' letters (for example "joindre" gives "joi") and writes them into Conjugaison. Choosing a verb in
' Verbes, or activating the form with a new Aconjuguer value, fills infinitif, radical and
' participe and stores the first letter in premiereL. Each tense button then reads those fields,
' so a verb must be loaded first. Simple tenses join pronoun, radical.Text and a fixed-width
' ending, then color that ending red by its position before each line break. Compound tenses join
' pronoun, auxiliary and participe.Text, then color the auxiliary blue.
Option Strict Off
Public Class TroisiemeJoindre
    ''' <summary>
    ''' First letter of the infinitive, compared with a, e, i, o, u and é to decide whether the
    ''' first-person row uses the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded by the Activated handler, so the fields are reloaded only when
    ''' that value changes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the order je, tu, il, nous, vous, ils, and index 6 is the elided form
    ''' that replaces index 0. The trailing tabs line up the stem column.
    ''' </summary>
    Dim pronom As String() = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending carries the letters that complete the stem: "joi" & "ns" gives "joins" and
        ' "joi" & "gnons" gives "joignons". Every entry is padded to 5 characters so the red
        ' highlight below can use a fixed width.
        Dim terminaison As String() = {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim j As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        position = 0
        For j = 0 To 5
            ' Only row 0 can elide, so a verb starting with a vowel shows "j' " instead of "je "
            ' and the other rows are unchanged.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(j) & vbCrLf
            Else
                texte = texte & pronom(j) & vbTab & radical.Text & terminaison(j) & vbCrLf
            End If
        Next j
        ' Assigning the whole text replaces any table shown before.
        Conjugaison.Text = texte
        position = 1
        Do While position <> 0
            ' InStr is 1-based and returns 0 when no vbLf follows, while Select is 0-based. With a
            ' vbLf at 1-based position p, the five characters just before it start at 0-based p -
            ' 6. Searching from position + 1 skips the break that was just found.
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            ' Every row ends in a line break, so all six endings are colored before no break is
            ' left and the handler ends.
            If position = 0 Then Exit Sub
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Padded to 7 characters to match Select(position - 8, 7) below. Any change to this width
        ' must also change both numbers there.
        Dim terminaison As String() = {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim j As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        position = 0
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(j) & vbCrLf
            Else
                texte = texte & pronom(j) & vbTab & radical.Text & terminaison(j) & vbCrLf
            End If
        Next j
        Conjugaison.Text = texte
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Sub
            ' Same offset rule as the present tense with width 7: with a vbLf at 1-based p, the
            ' highlight starts at p - 8.
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Padded to 6 characters, which matches Select(position - 7, 6).
        Dim terminaison As String() = {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim j As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        position = 0
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(j) & vbCrLf
            Else
                texte = texte & pronom(j) & vbTab & radical.Text & terminaison(j) & vbCrLf
            End If
        Next j
        Conjugaison.Text = texte
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Sub
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click

        ' Imperative rows are the tu, nous and vous forms without pronouns: "joins", "joignons",
        ' "joignez". They keep the same 5-character width as the present tense.
        Dim terminaison As String() = {"ns   ", "gnons", "gnez "}
        Dim j As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        position = 0

        ' There are only three rows, so the highlight loop ends after the third line break.
        For j = 0 To 2
            texte = texte & radical.Text & terminaison(j) & vbCrLf
        Next j

        Conjugaison.Text = texte

        position = 1

        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Sub
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click

        ' The endings carry the "gn", so "joi" & "gnîmes" gives "joignîmes". Width 7 matches
        ' Select(position - 8, 7).
        Dim terminaison As String() = {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim j As Integer
        Dim radicalC As String
        radicalC = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim texte As String
        Dim position As Integer
        texte = ""
        position = 0
        ' Rows are built from radical.Text exactly as in the other simple tenses, for example
        ' "joi" & "gnirent" gives "joignirent".
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(j) & vbCrLf
            Else
                texte = texte & pronom(j) & vbTab & radical.Text & terminaison(j) & vbCrLf
            End If
        Next j
        Conjugaison.Text = texte
        position = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Sub
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Present tense of avoir. Each entry keeps its trailing space, so the participle is set
        ' apart and the search below matches the space too.
        Dim terminaison As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field, and row 0 is always "j' " because every auxiliary here
        ' begins with a vowel.
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        position = 1
        Dim terminaisonLen As Integer
        For i = 0 To 5
            ' Each search starts one past the previous match, so the six auxiliaries are found in
            ' row order. Select(position - 1, ...) turns InStr's 1-based result into a 0-based
            ' index.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            terminaisonLen = terminaison(i).Length
            Conjugaison.Select(position - 1, terminaisonLen)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir, giving rows such as "avais joint", highlighted in blue the same way
        ' as the passé composé.
        Dim terminaison As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        position = 1
        Dim terminaisonLen As Integer
        For i = 0 To 5
            ' Starting past the previous match keeps "avais " on row 2 from matching row 1 again.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            terminaisonLen = terminaison(i).Length
            Conjugaison.Select(position - 1, terminaisonLen)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir, giving rows such as "eus joint".
        Dim terminaison As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        position = 1
        Dim terminaisonLen As Integer
        For i = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            terminaisonLen = terminaison(i).Length
            Conjugaison.Select(position - 1, terminaisonLen)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir, giving rows such as "aurai joint"; "aura " has no double letter, so the
        ' highlight width follows each entry's own length.
        Dim terminaison As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim texte As String
        Dim position As Integer
        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        position = 1
        Dim terminaisonLen As Integer
        For i = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            terminaisonLen = terminaison(i).Length
            Conjugaison.Select(position - 1, terminaisonLen)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters: "joindre" (7 characters) gives "joi". The infinitive
        ' needs at least four characters or Substring throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' Stem plus "nt" gives the past participle, so "joi" gives "joint". The compound tenses
        ' use it as is.
        participe.Text = radical.Text & "nt"
        ' Only the first character is stored, and the tense handlers compare it with the vowel
        ' list.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus, so the verb is reset from Aconjuguer
    ''' then, only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeJoindre_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Leaving early keeps whatever verb is currently shown, including one chosen from Verbes.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same stem and participle derivation as in Verbes_SelectedIndexChanged, so both entry
        ' points leave the fields in the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
