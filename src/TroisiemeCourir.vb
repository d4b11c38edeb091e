''' <summary>
''' Conjugates a verb whose infinitive has its last two letters stripped, and shows each tense in
''' the Conjugaison box with the endings coloured. Verbes_SelectedIndexChanged and the Activated
''' handler fill infinitif, radical and participe and set premiereL. Each tense button then rebuilds
''' the whole box text, from radical for the simple tenses or from participe for the compound ones.
''' Simple tenses colour each line's fixed-width ending red by locating line breaks, while compound
''' tenses colour the auxiliary blue by searching for its text.
''' </summary>
Public Class TroisiemeCourir
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded; the simple tenses compare
    ''' it with six lowercase vowels to choose between "je" and "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer last copied into the labels, so that a later activation can tell whether
    ''' it has changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the forms line up in one column. Indexes 0 to 5 run je to ils, and
    ''' index 6 holds the elided "j'" used instead of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " + vbTab + vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded with spaces to three characters, so the colouring loop below can
        ' use one fixed offset for all six lines.
        Dim terminaison() As String = {"s  ", "s  ", "t  ", "ons", "ez ", "ent"}
        Dim ch As String = ""
        For i = 0 To 5
            ' Only the first person (i = 0) takes "j'", and only when the infinitive starts with
            ' one of these six exact characters; an uppercase initial keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ch = ch + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                ch = ch + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If

        Next
        Conjugaison.Text = ch
        ' Starting at 1 makes the first search begin at character 2, and each later search starts
        ' just past the previous break.
        Dim position As Integer = 1
        Do
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            ' Every line ends in a break, so one ending per line is coloured, and InStr returns 0
            ' after the last line, which ends the loop.
            If position = 0 Then Exit Do
            ' Each ending is padded to 3 characters, so it always sits just before the line break.
            ' InStr is 1-based and Select is 0-based, so the ending starts at position - 4. The
            ' offsets count one character per break, since the box stores each break as a single
            ' LF. For example, in "je \t\t\tcours  " the LF is at position 14, so Select(10, 3)
            ' covers "s  ".
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to five characters, the length of "aient". For "courir", "je \t\t\tcourais  "
        ' puts the LF at position 16, and Select(10, 5) covers "ais  ".
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim ch As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ch = ch + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                ch = ch + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If

        Next
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Do
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub


    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Padded to four characters, the length of "rons" and "ront", hence position - 5 and
        ' length 4. The ending is joined straight to the radical, giving "cour" + "rai" =
        ' "courrai".
        Dim terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim ch As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ch = ch + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                ch = ch + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If

        Next
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Do
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Three lines without pronouns, in tu, nous, vous order, padded to three characters like
        ' the present so the same offsets apply.
        Dim terminaison() As String = {"s  ", "ons", "ez "}
        Dim ch As String = ""
        For i = 0 To 2
            ch = ch + radical.Text + terminaison(i) + vbCrLf
        Next
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Do
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Padded to five characters like the imparfait, so the same Select(position - 6, 5) picks
        ' out each ending.
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim racine As String
        racine = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim ch As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ch = ch + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                ch = ch + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If

        Next
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Do
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Each auxiliary carries a trailing space to separate it from the participle; the
        ' colouring loop searches for these exact strings, space included.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Index 0 is already "j'", since every auxiliary in the compound tenses begins with a
        ' vowel.
        Dim pronom_compose() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim ch As String = ""
        For i = 0 To 5
            ' The auxiliary sits mid-line, between the pronoun and the participle, so the fixed
            ' offsets from the line break used by the simple tenses cannot find it.
            ch = ch + pronom_compose(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Dim délka As Integer
        For i = 0 To 5
            ' Each search starts one past the previous match, so the auxiliaries are found in line
            ' order. For example, "avais " for tu is found on the second line, not on the je line.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            délka = terminaison(i).Length
            ' InStr is 1-based and Select is 0-based, hence position - 1. The length includes the
            ' trailing space.
            Conjugaison.Select(position - 1, délka)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir followed by the participle.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom_compose() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim ch As String = ""
        For i = 0 To 5
            ch = ch + pronom_compose(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Dim délka As Integer
        For i = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            délka = terminaison(i).Length
            Conjugaison.Select(position - 1, délka)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir followed by the participle.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom_compose() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim ch As String = ""
        For i = 0 To 5
            ch = ch + pronom_compose(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Dim délka As Integer
        For i = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            délka = terminaison(i).Length
            Conjugaison.Select(position - 1, délka)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir followed by the participle.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom_compose() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim ch As String = ""
        For i = 0 To 5
            ch = ch + pronom_compose(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = ch
        Dim position As Integer = 1
        Dim délka As Integer
        For i = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            délka = terminaison(i).Length
            Conjugaison.Select(position - 1, délka)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical drops the last two letters of the infinitive, and the participle adds "u":
        ' "courir" gives "cour" and "couru". An infinitive shorter than two characters makes
        ' Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        ' The first character is kept with its case, so the vowel test in the simple tenses
        ' matches only lowercase initials.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires on every activation, not only the first, so the labels are set to Aconjuguer
    ''' only when it has changed, and a verb picked in the list is kept.
    ''' </summary>
    Private Sub TroisiemeCourir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        ' The labels are derived the same way as in Verbes_SelectedIndexChanged, so both routes
        ' leave infinitif, radical, participe and premiereL consistent with each other.
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
