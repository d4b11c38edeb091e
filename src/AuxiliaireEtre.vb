Public Class AuxiliaireEtre

    ''' <summary>
    ''' Each line is the pronoun padded with tabs so the forms start in one column, then the form
    ''' and a line break. Every entry in txt is padded to exactly 6 characters because the colouring
    ''' loop counts back that many from each line end.
    ''' </summary>
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim h As String
        Dim txt() As String = {"suis  ", "es    ", "est   ", "sommes", "êtes  ", "sont  "}
        Dim p() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + vbNewLine
        Next


        ' The RichTextBox stores each vbNewLine as a single line feed, so the search below finds
        ' one vbLf per line.
        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        'The search text
        Do
            ' InStr is 1-based and Select is 0-based. For the first line, "je" plus three tabs is
            ' 6 characters, "suis  " fills 6 to 11, and the line feed found at 13 gives Select(6,
            ' 6).
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, vbLf)
            If intStartPoint = 0 Then
                'If we get 0, then we want to bail out
                Exit Do
            End If
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 7, 6)
            ' This modifies it as little red
            Me.Conjugaison.SelectionColor = Color.Red
        Loop


    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim h As String
        ' "étaient" has 7 letters, so here every form is padded to 7 and the selection below uses
        ' -8 and 7.
        Dim txt() As String = {"étais  ", "étais  ", "était  ", "étions ", "étiez  ", "étaient"}
        Dim p() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        'The search text
        Do
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, vbLf)
            If intStartPoint = 0 Then
                'If we get 0, then we want to bail out
                Exit Do
            End If
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 8, 7)
            ' This modifies it as little red
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim h As String
        Dim txt() As String = {"serai ", "seras ", "sera  ", "serons", "serez ", "seront"}
        Dim p() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        'The search text
        Do
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, vbLf)
            If intStartPoint = 0 Then
                'If we get 0, then we want to bail out
                Exit Do
            End If
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 7, 6)
            ' This modifies it as little red
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim h As String
        ' Each entry is 8 characters. The 6 characters before the line feed skip the two leading
        ' spaces, so "  sois  " gives Select(2, 6) on "sois  ".
        Dim txt() As String = {"  sois  ", "  soyons", "  soyez "}

        h = ""
        For i = 0 To 2
            h = h + txt(i) + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        'The search text
        Do
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, vbLf)
            If intStartPoint = 0 Then
                'If we get 0, then we want to bail out
                Exit Do
            End If
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 7, 6)
            ' This modifies it as little red
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim h As String
        Dim txt() As String = {"fus   ", "fus   ", "fut   ", "fûmes ", "fûtes ", "furent"}
        Dim p() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        'The search text
        Do
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, vbLf)
            If intStartPoint = 0 Then
                'If we get 0, then we want to bail out
                Exit Do
            End If
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 7, 6)
            ' This modifies it as little red
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim h As String
        Dim txt() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim p() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            ' The participle comes from the participe label, so changing its text changes every
            ' compound tense.
            h = h + p(i) + vbTab + txt(i) + Me.participe.Text + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        Dim largeur As Integer
        'The search text
        For i = 0 To 5
            ' Each search starts one character after the previous match. This is what moves past
            ' the first "ai " line and keeps the two identical forms in other tenses ("avais ",
            ' "eus ") from matching the same place. The forms must therefore appear in array
            ' order. The trailing space in each form makes the match stop at the word end, so
            ' "avais " never matches inside "avait".
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, txt(i))
            largeur = txt(i).Length
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 1, largeur)
            ' This modifies it as blue
            Me.Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim h As String
        Dim txt() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim p() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + Me.participe.Text + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        Dim largeur As Integer
        'The search text
        For i = 0 To 5
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, txt(i))
            largeur = txt(i).Length
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 1, largeur)
            ' This modifies it as blue
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim h As String
        Dim txt() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim p() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + Me.participe.Text + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        Dim largeur As Integer
        'The search text
        For i = 0 To 5
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, txt(i))
            largeur = txt(i).Length
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 1, largeur)
            ' This modifies it as blue
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim h As String
        Dim txt() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim p() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        h = ""
        For i = 0 To 5
            h = h + p(i) + vbTab + txt(i) + Me.participe.Text + vbNewLine
        Next

        Me.Conjugaison.Text = h

        Dim intStartPoint As Integer = 1
        Dim largeur As Integer
        'The search text
        For i = 0 To 5
            intStartPoint = InStr(intStartPoint + 1, Me.Conjugaison.Text, txt(i))
            largeur = txt(i).Length
            ' This selects the text
            Me.Conjugaison.Select(intStartPoint - 1, largeur)
            ' This modifies it as blue
            Me.Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub


End Class
