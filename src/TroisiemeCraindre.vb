''' <summary>
''' Fills the Conjugaison box with one tense of a verb at a time and colours part of each line.
''' Either a choice in Verbes or an activation with a new Aconjuguer sets infinitif. It then derives
''' radical by dropping the last four characters, adds "nt" to get participe, and stores the first
''' letter in premiereL. One of these must run before any tense button, since every tense reads
''' these values. Simple tenses add padded endings to radical and colour them red at fixed offsets
''' from each line feed. Compound tenses put an auxiliary before participe and colour the auxiliary
''' blue by searching for it.
''' </summary>
Public Class TroisiemeCraindre

    ''' <summary>
    ''' First character of the infinitive, set wherever radical is set; when it is one of the listed
    ''' lowercase vowels or "é", the first-person line of each simple tense uses the elided pronoun
    ''' pronom(6).
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of Aconjuguer applied on activation, so a later activation keeps the verb chosen
    ''' in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronoun column for simple tenses: indices 0 to 5 follow the six persons and index 6 is the
    ''' elided first person; the number of trailing tabs varies with pronoun length so the verb
    ''' forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click

        ' Each ending is padded with spaces to five characters, so every line ends in a
        ' fixed-width slice that the colouring loop finds by offset, e.g. "crai" & "ns   " gives
        ' "crains   ".
        Dim terminaison() As String = {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim i As Integer
        Dim Phrase As String
        Dim Dernier As Integer

        Phrase = ""
        For i = 0 To 5
            ' Only the first person (i = 0) switches to pronom(6); a verb whose first letter is a
            ' listed vowel gets "j' " instead of "je " on that line.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = Phrase

        ' Couleur
        Dernier = 1
        Do While Dernier <> 0
            ' InStr returns the 1-based position of the next LF, searching from one past the
            ' previous one; the last line also ends with a break, so the search returns 0 only
            ' after every line has been coloured.
            Dernier = InStr(Dernier + 1, Conjugaison.Text, vbLf)
            If Dernier = 0 Then Exit Do
            ' Select takes a 0-based start, so Dernier - 6 is the first of the five characters
            ' before the LF, counting each break as the single LF a RichTextBox keeps; e.g. a LF
            ' at position 20 colours characters 14 to 18.
            Conjugaison.Select(Dernier - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' All six endings are seven characters wide, which is why the colouring loop below uses
        ' Dernier - 8 and a length of 7.
        Dim terminaison() As String = {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim i As Integer
        Dim Phrase As String
        Dim Dernier As Integer

        Phrase = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Dernier = 1
        Do While Dernier <> 0
            Dernier = InStr(Dernier + 1, Conjugaison.Text, vbLf)
            If Dernier = 0 Then Exit Do
            Conjugaison.Select(Dernier - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings are six characters wide, matching Select(Dernier - 7, 6) below.
        Dim terminaison() As String = {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim i As Integer
        Dim Phrase As String
        Dim Dernier As Integer

        Phrase = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Dernier = 1
        Do While Dernier <> 0
            Dernier = InStr(Dernier + 1, Conjugaison.Text, vbLf)
            If Dernier = 0 Then Exit Do
            Conjugaison.Select(Dernier - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only three imperative forms are built, with no pronoun column, reusing the present's
        ' five-character endings and offsets.
        Dim terminaison() As String = {"ns   ", "gnons", "gnez "}
        Dim i As Integer
        Dim Phrase As String
        Dim Dernier As Integer

        Phrase = ""
        For i = 0 To 2
            Phrase = Phrase & radical.Text & terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = Phrase

        ' Couleur
        Dernier = 1
        Do While Dernier <> 0
            Dernier = InStr(Dernier + 1, Conjugaison.Text, vbLf)
            If Dernier = 0 Then Exit Do
            Conjugaison.Select(Dernier - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click

        ' Seven-character endings, matched by Select(Dernier - 8, 7); lines are built from
        ' radical.Text as in the other simple tenses.
        Dim terminaison() As String = {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim i As Integer
        Dim Phrase As String
        Dim Dernier As Integer
        Dim rad As String

        rad = radical.Text.Substring(0, Len(radical.Text) - 1)


        Phrase = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Phrase = Phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Phrase = Phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next


        Conjugaison.Text = Phrase

        ' Couleur
        Dernier = 1
        Do While Dernier <> 0
            Dernier = InStr(Dernier + 1, Conjugaison.Text, vbLf)
            If Dernier = 0 Then Exit Do
            Conjugaison.Select(Dernier - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Local list that shadows the field; the first person is always "j' " because the
        ' first-person auxiliary begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Phrase As String
        Dim Pos As Integer, Len As Integer

        Phrase = ""
        For i = 0 To 5
            ' Each line is pronoun, tab, auxiliary with its trailing space, then participe, e.g.
            ' "j'" followed by "ai craint".
            Phrase = Phrase & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Pos = 1
        For i = 0 To 5
            ' Each search starts one past the previous match, so the auxiliaries are found in line
            ' order and an earlier line is not matched again; InStr is 1-based, hence Pos - 1 for
            ' Select.
            Pos = InStr(Pos + 1, Conjugaison.Text, terminaison(i))
            Len = terminaison(i).Length
            Conjugaison.Select(Pos - 1, Len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Phrase As String
        Dim Pos As Integer, Len As Integer

        Phrase = ""
        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Pos = 1
        For i = 0 To 5
            ' Same ordered search as in PasseCompose; the trailing space of each auxiliary is part
            ' of the match and is coloured too.
            Pos = InStr(Pos + 1, Conjugaison.Text, terminaison(i))
            Len = terminaison(i).Length
            Conjugaison.Select(Pos - 1, Len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Auxiliary forms in the same layout as PasseCompose, so the same pronoun list and blue
        ' colouring apply.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Phrase As String
        Dim Pos As Integer, Len As Integer

        Phrase = ""
        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Pos = 1
        For i = 0 To 5
            Pos = InStr(Pos + 1, Conjugaison.Text, terminaison(i))
            Len = terminaison(i).Length
            Conjugaison.Select(Pos - 1, Len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Auxiliaries for this tense, each followed by a space so that participe is separated from
        ' it on the line.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Phrase As String
        Dim Pos As Integer, Len As Integer

        Phrase = ""
        For i = 0 To 5
            Phrase = Phrase & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = Phrase

        ' Couleur
        Pos = 1
        For i = 0 To 5
            Pos = InStr(Pos + 1, Conjugaison.Text, terminaison(i))
            Len = terminaison(i).Length
            Conjugaison.Select(Pos - 1, Len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString

        ' Drops the last four characters, e.g. "craindre" (8 characters) gives Substring(0, 4) =
        ' "crai"; an infinitive shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)

        ' The participle is the stem plus "nt", e.g. "craint", and is used by every compound
        ' tense.
        participe.Text = radical.Text + "nt"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeCraindre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, so the verb is reset to Aconjuguer
        ' only when Aconjuguer has changed, and a choice made in Verbes is kept otherwise.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the fields are updated, so the next activation with the same value exits
        ' at the check above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer

        ' Same derivation as in Verbes_SelectedIndexChanged, so both entry points leave radical,
        ' participe and premiereL consistent with infinitif.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)

        participe.Text = radical.Text + "nt"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
