''' <summary>
''' Fills the Conjugaison box with a second-group verb conjugated in one tense per button, then
''' colors the part that changes. When the form is activated, it reads the infinitive from
''' AconjuguerG2 and derives the stem, the past participle and the first letter. Every button
''' handler reads these, so activation must come first. Simple tenses join a pronoun, the stem and a
''' padded ending for each person, then paint the endings red by stepping back from each line break.
''' Compound tenses join a pronoun, an avoir form and the participle, then paint the avoir forms
''' blue by searching for them in order.
''' </summary>
Public Class DeuxiemeGroupeN

    ''' <summary>
    ''' First character of the infinitive, set only in the Activated handler; until then it is
    ''' Nothing and no vowel test below matches.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Person labels 0 to 5 are padded with tabs, or a space for the long third person, so the verb
    ''' column lines up; entry 6 is the elided first person used before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & " ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim ind As Int32
        ' Every ending is padded to six characters because the coloring loop below selects a fixed
        ' width back from each line break.
        Dim verb_con() As String = {"is    ", "is    ", "it    ", "issons", "issez ", "issent"}
        Dim conjug As String
        conjug = ""
        For ind = 0 To 5
            ' Only the first person elides, and only when the infinitive starts with one of these
            ' six lowercase letters; the test is case-sensitive, so an uppercase first letter
            ' keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And ind = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            Else
                conjug = conjug & pronom(ind) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        ind = 1
        While ind <> 0
            ' Each pass searches from just past the previous line feed; InStr is one-based and
            ' returns 0 once no line feed is left, which ends the loop after the sixth line.
            ind = InStr(ind + 1, Conjugaison.Text, vbLf)
            If ind = 0 Then Exit While
            ' With stem fin, line one is je, two tabs, a tab, fin, then is plus four spaces, so
            ' the line feed is the 16th character and Select(9, 6) covers the padded ending at
            ' zero-based 9 to 14. This offset holds when the control reads each CRLF back as a
            ' single line feed, as RichTextBox does.
            Conjugaison.Select(ind - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim ind As Int32
        Dim verb_con() As String = {"issais  ", "issais  ", "issait  ", "issions ", "issiez  ", "issaient"}
        Dim conjug As String
        conjug = ""
        For ind = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And ind = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            Else
                conjug = conjug & pronom(ind) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        ind = 1
        While ind <> 0
            ind = InStr(ind + 1, Conjugaison.Text, vbLf)
            If ind = 0 Then Exit While
            ' Imparfait endings are eight characters wide, so the selection starts nine back from
            ' each line feed and spans eight.
            Conjugaison.Select(ind - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim ind As Int32
        Dim verb_con() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim conjug As String
        conjug = ""
        For ind = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And ind = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            Else
                conjug = conjug & pronom(ind) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        ind = 1
        While ind <> 0
            ind = InStr(ind + 1, Conjugaison.Text, vbLf)
            If ind = 0 Then Exit While
            ' Futur endings are five wide, hence the offsets of 6 and 5.
            Conjugaison.Select(ind - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim ind As Int32
        Dim verb_con() As String = {"is    ", "issons", "issez "}
        Dim conjug As String
        conjug = ""
        ' The imperative has three persons and no pronoun column; each line is just the stem plus
        ' a six-wide ending, so the same offsets as the présent apply.
        For ind = 0 To 2
            conjug = conjug & radical.Text & verb_con(ind) & vbCrLf
        Next
        Conjugaison.Text = conjug
        ind = 1
        While ind <> 0
            ind = InStr(ind + 1, Conjugaison.Text, vbLf)
            If ind = 0 Then Exit While
            Conjugaison.Select(ind - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim ind As Int32
        Dim verb_con() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim conjug As String
        conjug = ""
        For ind = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And ind = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            Else
                conjug = conjug & pronom(ind) & vbTab & radical.Text & verb_con(ind) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        ind = 1
        While ind <> 0
            ind = InStr(ind + 1, Conjugaison.Text, vbLf)
            If ind = 0 Then Exit While
            ' Passé simple endings are five wide, like the futur, so the same offsets apply.
            Conjugaison.Select(ind - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim ind As Int32
        Dim verb_con() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list shadows the field: every compound tense here uses avoir, whose forms all
        ' start with a vowel, so the first person is always j' and no elision test is needed.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & " ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String
        Dim len As Int32
        conjug = ""
        For ind = 0 To 5
            conjug = conjug & pronom(ind) & vbTab & verb_con(ind) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
        ind = 1
        For k = 0 To 5
            ' Searches for the k-th auxiliary from one past where the previous one was found, so
            ' matches are taken line by line in order; the trailing space in each form is part of
            ' the match and of the blue span.
            ind = InStr(ind + 1, Conjugaison.Text, verb_con(k))
            len = verb_con(k).Length
            ' InStr is one-based, so one is subtracted for the zero-based Select.
            Conjugaison.Select(ind - 1, len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim ind As Int32
        Dim verb_con() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & " ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String
        Dim len As Int32
        conjug = ""
        For ind = 0 To 5
            conjug = conjug & pronom(ind) & vbTab & verb_con(ind) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
        ind = 1
        For k = 0 To 5
            ind = InStr(ind + 1, Conjugaison.Text, verb_con(k))
            len = verb_con(k).Length
            Conjugaison.Select(ind - 1, len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim ind As Int32
        Dim verb_con() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & " ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String
        Dim len As Int32
        conjug = ""
        For ind = 0 To 5
            conjug = conjug & pronom(ind) & vbTab & verb_con(ind) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
        ind = 1
        For k = 0 To 5
            ind = InStr(ind + 1, Conjugaison.Text, verb_con(k))
            len = verb_con(k).Length
            Conjugaison.Select(ind - 1, len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim ind As Int32
        Dim verb_con() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & " ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String
        Dim len As Int32
        conjug = ""
        For ind = 0 To 5
            conjug = conjug & pronom(ind) & vbTab & verb_con(ind) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
        ind = 1
        For k = 0 To 5
            ind = InStr(ind + 1, Conjugaison.Text, verb_con(k))
            len = verb_con(k).Length
            Conjugaison.Select(ind - 1, len)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub DeuxiemeGroupeN_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Runs each time the form is activated, so the fields below are refreshed from
        ' AconjuguerG2 before any button is used.
        infinitif.Text = AconjuguerG2
        ' Drops the last two characters, so finir gives the stem fin; an infinitive shorter than
        ' two characters makes the length negative and Substring throws
        ' ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' A second-group participle is the stem plus i, so finir gives fini, which the four
        ' compound tenses use.
        participe.Text = radical.Text & "i"
        ' Feeds the elision test in the simple tenses: finir gives f and keeps je, while obéir
        ' gives o and switches the first line to j'.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
