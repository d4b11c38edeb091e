''' <summary>
''' Builds French conjugation tables for the chosen verb in the Conjugaison rich text box, one tense
''' per button handler, and colours the endings. Choosing a verb in Verbes, or activating the form
''' after Aconjuguer changes, fills infinitif, radical and participe and stores the first letter in
''' premiereL. The tense handlers read those values, so one of those two events must run before a
''' tense button gives meaningful output. Simple tenses add padded endings to radical.Text and paint
''' the last characters before each line feed red. Compound tenses put an auxiliary form before
''' participe.Text and paint each auxiliary blue.
''' </summary>
Public Class TroisiemeAsseoir2
    ''' <summary>
    ''' First character of the infinitive. The simple-tense handlers compare it with a, e, i, o, u
    ''' and é to decide whether the first person singular takes the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer seen at the last activation that reloaded the labels. It starts as
    ''' Nothing and is written only by the Activated handler.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns padded with tabs so the verb column lines up. Indices 0 to 5 follow the six
    ''' persons, and index 6 is the elided form that replaces index 0.
    ''' </summary>
    Dim pronom As String() = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim texte As String
        ' Each ending is padded with spaces to five characters, so the colouring loop below can
        ' select a fixed width before every line break.
        Dim terminaison As String() = {"ieds ", "ieds ", "ied  ", "eyons", "eyez ", "eyent"}

        texte = ""
        For e1 As Integer = 0 To 5
            ' Only row 0 can switch to pronom(6). For example, with premiereL "a" the first row
            ' starts with "j' " instead of "je ".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And e1 = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            Else
                texte = texte & pronom(e1) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte

        ' position holds the 1-based index returned by InStr. Searching from position + 1 resumes
        ' just past the previous line feed, and a result of 0 means no rows remain.
        Dim position As Integer = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' The line feed sits at 0-based index position - 1, so starting at position - 6 for 5
            ' characters covers exactly the padded ending. For example, a line feed found at
            ' position 20 selects indices 14 to 18.
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim texte As String
        ' Endings are padded to seven characters, which matches the 7-character selection starting
        ' at position - 8 below.
        Dim terminaison As String() = {"eyais  ", "eyais  ", "eyait  ", "eyions ", "eyiez  ", "eyaient"}

        texte = ""
        For e1 As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And e1 = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            Else
                texte = texte & pronom(e1) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte

        Dim position As Integer = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim texte As String
        ' Endings here are six characters wide, hence the selection of 6 starting at position - 7.
        Dim terminaison As String() = {"iérai ", "iéras ", "iéra  ", "iérons", "iérez ", "iéront"}

        texte = ""
        For e1 As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And e1 = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            Else
                texte = texte & pronom(e1) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte

        Dim position As Integer = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim texte As String
        ' The imperative has only the tu, nous and vous forms and no pronouns, so the loop below
        ' runs three times.
        Dim terminaison As String() = {"ieds ", "eyons", "eyez "}

        texte = ""
        For e1 As Integer = 0 To 2
            texte = texte & radical.Text & terminaison(e1) & vbNewLine
        Next
        Conjugaison.Text = texte

        Dim position As Integer = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim radical2 As String
        Dim texte As String
        ' Endings are padded to five characters, so the same five-character selection as the
        ' present tense applies.
        Dim terminaison As String() = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}

        radical2 = radical.Text.Substring(0, Len(radical.Text) - 1)

        texte = ""
        For e1 As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And e1 = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            Else
                texte = texte & pronom(e1) & vbTab & radical.Text & terminaison(e1) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte

        Dim position As Integer = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click

        Dim texte As String
        Dim terminaison As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every auxiliary in these compound tenses starts with a vowel, so the first row always
        ' uses "j' " and no premiereL check is needed.
        Dim pronomD As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}


        texte = ""
        For e1 As Integer = 0 To 5
            ' The auxiliary comes before participe.Text, so it is not at the end of the line and
            ' is found by text search rather than by line feed.
            texte = texte & pronomD(e1) & vbTab & terminaison(e1) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = texte

        Dim position As Integer = 1
        Dim ligne As Integer
        For e1 As Integer = 0 To 5
            ' Each search starts one character past the previous match, so the six forms are found
            ' in row order. position - 1 converts the 1-based result into the 0-based start that
            ' Select expects.
            position = InStr(position + 1, Conjugaison.Text, terminaison(e1))
            ligne = terminaison(e1).Length
            Conjugaison.Select(position - 1, ligne)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim texte As String
        Dim terminaison As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomD As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        texte = ""
        For e1 As Integer = 0 To 5
            texte = texte & pronomD(e1) & vbTab & terminaison(e1) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = texte

        Dim position As Integer = 1
        Dim ligne As Integer
        For e1 As Integer = 0 To 5
            ' Restarting one past the previous match stops the second "avais " from matching the
            ' first row again. The same holds for the repeated "eus " in the passé antérieur.
            position = InStr(position + 1, Conjugaison.Text, terminaison(e1))
            ligne = terminaison(e1).Length
            Conjugaison.Select(position - 1, ligne)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim texte As String
        Dim terminaison As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomD As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        texte = ""
        For e1 As Integer = 0 To 5
            texte = texte & pronomD(e1) & vbTab & terminaison(e1) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = texte

        Dim position As Integer = 1
        Dim ligne As Integer
        For e1 As Integer = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(e1))
            ligne = terminaison(e1).Length
            Conjugaison.Select(position - 1, ligne)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click

        Dim texte As String
        Dim terminaison As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomD As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        texte = ""
        For e1 As Integer = 0 To 5
            texte = texte & pronomD(e1) & vbTab & terminaison(e1) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = texte

        Dim position As Integer = 1
        Dim ligne As Integer
        For e1 As Integer = 0 To 5
            ' Each auxiliary string includes its trailing space, so the blue selection covers the
            ' word and that space but not the participle.
            position = InStr(position + 1, Conjugaison.Text, terminaison(e1))
            ligne = terminaison(e1).Length
            Conjugaison.Select(position - 1, ligne)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters of the infinitive, so the infinitive must have at least
        ' four. For example, "asseoir" (7 characters) gives radical "ass", participe "assis" and
        ' premiereL "a".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated runs each time the form gains focus, so the labels are reset from Aconjuguer then,
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeAsseoir2_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so both entry points leave radical,
        ' participe and premiereL consistent with infinitif.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
