''' <summary>
''' Conjugates a first-group verb, either picked in Verbes or taken from AconjuguerG1 when the
''' window is activated, and shows the forms in the Conjugaison rich text box. The selection and
''' activation handlers fill infinitif, radical, participe and premiereL. Each tense button then
''' reads these values and builds one line per person from a pronoun, the radical and an ending.
''' Simple tenses colour the ending red; compound tenses colour the auxiliary blue.
''' </summary>
Public Class PremierGroupeEler
    ''' <summary>
    ''' First character of the infinitive, set by both selection handlers; the simple-tense buttons
    ''' compare it with a, e, i, o, u and é to choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last AconjuguerG1 value copied into the labels, so Activated can tell whether it has
    ''' changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tab padding lines the forms up in a column; index 6 is the elided first person and only ever
    ''' replaces index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Endings are padded to four characters so the red highlight can use a fixed width; with
        ' radical appel they give appelle, appelles, appelons, appelez.
        Dim terminaison() As String = {"le  ", "les ", "le  ", "ons ", "ez  ", "lent"}
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            ' Only the first line (i = 0) elides, and only when the infinitive starts with a vowel
            ' or é.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        ' Each pass finds the next vbLf from one past the previous match; with a single LF per
        ' line in Conjugaison.Text, the 1-based pos puts the LF at 0-based pos - 1, so the four
        ' ending characters sit at pos - 5 through pos - 2.
        Dim pos As Integer = 1
        Do While pos <> 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            ' conj ends with vbCrLf, so the last line also has a newline and gets coloured before
            ' the search returns 0.
            If pos = 0 Then Exit Do
            Conjugaison.Select(pos - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are five characters wide, so the highlight starts at pos - 6 and covers 5.
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do While pos <> 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos = 0 Then Exit Do
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' The doubled l is carried by the ending: appel gives appellerai and appellerons, each
        ' padded to six characters for the pos - 7, 6 highlight.
        Dim terminaison() As String = {"lerai ", "leras ", "lera  ", "lerons", "lerez ", "leront"}
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do While pos <> 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos = 0 Then Exit Do
            Conjugaison.Select(pos - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only the three imperative persons, with no pronoun column and so no elision test;
        ' endings are three characters wide.
        Dim terminaison() As String = {"le ", "ons", "ez "}
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 2 Step 1
            conj = conj & radical.Text & terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do While pos <> 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos = 0 Then Exit Do
            Conjugaison.Select(pos - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' These endings carry no extra l, so appel gives appelai and appelâmes; padding to five
        ' characters matches the pos - 6, 5 highlight.
        Dim terminaison() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do While pos <> 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos = 0 Then Exit Do
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Each auxiliary form ends in a space, which separates it from the participle and is
        ' included in the blue highlight.
        Dim eu() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Elided j' is fixed at index 0 here because every auxiliary in these tenses starts with a
        ' vowel.
        Dim auxa() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim combien As Integer
        Dim pos As Integer
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            conj = conj & auxa(i) & vbTab & eu(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        pos = 1
        Dim j As Integer = 0
        ' Looks up each auxiliary in order, starting one past the previous match, so later forms
        ' are found on their own lines; pos - 1 turns InStr's 1-based result into Select's 0-based
        ' start.
        Do
            pos = InStr(pos + 1, Conjugaison.Text, eu(j))
            combien = eu(j).Length
            Conjugaison.Select(pos - 1, combien)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5
    End Sub
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with the imperfect auxiliary forms.
        Dim eu() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim auxa() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim combien As Integer
        Dim pos As Integer
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            conj = conj & auxa(i) & vbTab & eu(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        pos = 1
        Dim j As Integer = 0
        Do
            pos = InStr(pos + 1, Conjugaison.Text, eu(j))
            combien = eu(j).Length
            Conjugaison.Select(pos - 1, combien)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5
    End Sub
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout, with the passé simple auxiliary forms.
        Dim eu() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim auxa() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim combien As Integer
        Dim pos As Integer
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            conj = conj & auxa(i) & vbTab & eu(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        pos = 1
        Dim j As Integer = 0
        Do
            pos = InStr(pos + 1, Conjugaison.Text, eu(j))
            combien = eu(j).Length
            Conjugaison.Select(pos - 1, combien)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5
    End Sub
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same layout, with the future auxiliary forms.
        Dim eu() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim auxa() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim combien As Integer
        Dim pos As Integer
        Dim conj As String
        conj = ""
        Dim i As Integer
        For i = 0 To 5 Step 1
            conj = conj & auxa(i) & vbTab & eu(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        pos = 1
        Dim j As Integer = 0
        Do
            pos = InStr(pos + 1, Conjugaison.Text, eu(j))
            combien = eu(j).Length
            Conjugaison.Select(pos - 1, combien)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5
    End Sub
    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Trims surrounding spaces from the list entry, then drops its last two characters for the
        ' radical: appeler gives appel and participe appelé. An entry shorter than two characters
        ' makes Substring throw.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        ' Refreshed here so the tense buttons apply the elision rule to the newly chosen verb.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub PremierGroupeEler_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated runs every time the window regains focus, so it resets the labels to
        ' AconjuguerG1 only when that value has changed since the last reset. That value needs
        ' at least two characters, or Substring throws.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the labels are set, so the next activation with the same
        ' value exits early.
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
End Class
