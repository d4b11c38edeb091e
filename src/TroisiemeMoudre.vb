''' <summary>
''' Builds conjugation tables for a verb and writes them into the Conjugaison rich text box,
''' colouring the part each tense adds. Picking an item in Verbes, or activating the form with a new
''' Aconjuguer value, fills infinitif, radical and participe and stores the first letter in
''' premiereL. Every tense button reads those labels and that field, so one of the two loaders must
''' run first. Simple tenses join a pronoun, the radical and a fixed-width ending and paint the
''' ending red; compound tenses join a pronoun, an auxiliary form and the participle and paint the
''' auxiliary blue.
''' </summary>
Public Class TroisiemeMoudre
    ''' <summary>
    ''' First character of the infinitive, set by both verb-loading handlers and read by the
    ''' simple-tense handlers to choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded on activation; it starts as Nothing and lets the Activated
    ''' handler skip reloading when the value has not changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Person labels padded with tabs so the verb column lines up; entries 0 to 5 are the six
    ''' persons, and entry 6 is the elided form that replaces entry 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded with spaces to four characters so the colouring loop can select a
        ' fixed width on every line; for moudre the radical mou gives je mouds and nous moulons.
        Dim verbe, conjug(5) As String
        Dim i As Integer
        conjug(0) = "ds  "
        conjug(1) = "ds  "
        conjug(2) = "d   "
        conjug(3) = "lons"
        conjug(4) = "lez "
        conjug(5) = "lent"
        verbe = ""
        For i = 0 To 5
            ' Only the first person is elided, and only when the infinitive starts with a
            ' lowercase a, e, i, o, u or é; any other first letter, an uppercase vowel included,
            ' keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & conjug(i) & vbNewLine
            Else
                verbe = verbe & pronom(i) & vbTab & radical.Text & conjug(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = verbe
        i = 1
        While i <> 0
            ' InStr is 1-based and starts just past the previous line feed, so each pass lands on
            ' the next line's end; the last line also ends with vbNewLine, so all six lines are
            ' coloured before InStr returns 0.
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' The line feed sits at 0-based index i - 1, so Select(i - 5, 4) covers the four
            ' characters just before it, which is the padded ending as long as each line in
            ' Conjugaison.Text ends in a bare line feed.
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Same scheme as the present, with endings padded to six characters, the width of laient.
        Dim verbe, conjug(5) As String
        Dim i As Integer
        conjug(0) = "lais  "
        conjug(1) = "lais  "
        conjug(2) = "lait  "
        conjug(3) = "lions "
        conjug(4) = "liez  "
        conjug(5) = "laient"
        verbe = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & conjug(i) & vbNewLine
            Else
                verbe = verbe & pronom(i) & vbTab & radical.Text & conjug(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = verbe
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Selects the six characters before each line feed, matching the six-character ending
            ' width.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings are padded to five characters, the width of drons and dront; moudre gives je
        ' moudrai.
        Dim verbe, conjug(5) As String
        Dim i As Integer
        conjug(0) = "drai "
        conjug(1) = "dras "
        conjug(2) = "dra  "
        conjug(3) = "drons"
        conjug(4) = "drez "
        conjug(5) = "dront"
        verbe = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & conjug(i) & vbNewLine
            Else
                verbe = verbe & pronom(i) & vbTab & radical.Text & conjug(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = verbe
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Selects the five characters before each line feed.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only the three imperative persons are listed and no pronoun is written, so each line is
        ' just the radical and a four-character ending.
        Dim verbe, conjug(2) As String
        Dim i As Integer
        conjug(0) = "ds  "
        conjug(1) = "lons"
        conjug(2) = "lez "

        verbe = ""
        For i = 0 To 2
            verbe = verbe & radical.Text & conjug(i) & vbNewLine
        Next i
        Conjugaison.Text = verbe
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Same four-character span before the line feed as in the present.
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Endings are padded to six characters, the width of lurent, and the lines are built from
        ' radical.Text as in the other simple tenses.
        Dim verbe, conjug(5) As String
        Dim rad As String
        Dim i As Integer
        conjug(0) = "lus   "
        conjug(1) = "lus   "
        conjug(2) = "lut   "
        conjug(3) = "lûmes "
        conjug(4) = "lûtes "
        conjug(5) = "lurent"
        rad = radical.Text.Substring(0, Len(radical.Text) - 1)
        verbe = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & conjug(i) & vbNewLine
            Else
                verbe = verbe & pronom(i) & vbTab & radical.Text & conjug(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = verbe
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Here aux holds the auxiliary forms with a trailing space and conjug holds the person
        ' labels; the first person is j' because every auxiliary form in this method starts with a
        ' vowel.
        Dim verbe, aux(5), conjug(5) As String
        Dim i, [long], j As Integer
        aux(0) = "ai "
        aux(1) = "as "
        aux(2) = "a "
        aux(3) = "avons "
        aux(4) = "avez "
        aux(5) = "ont "
        conjug(0) = "j' " & vbTab & vbTab
        conjug(1) = "tu " & vbTab & vbTab
        conjug(2) = "il, elle, on "
        conjug(3) = "nous " & vbTab
        conjug(4) = "vous " & vbTab
        conjug(5) = "ils, elles " & vbTab
        verbe = ""
        For i = 0 To 5
            verbe = verbe & conjug(i) & vbTab & aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = verbe
        i = 1
        For j = 0 To 5
            ' The case-sensitive search starts one past the previous match, so each row's
            ' auxiliary is found in turn, and the 1-based position minus one gives the 0-based
            ' start for Select.
            i = InStr(i + 1, Conjugaison.Text, aux(j), vbBinaryCompare)
            [long] = aux(j).Length
            Conjugaison.Select(i - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with the imperfect of avoir as auxiliary.
        Dim verbe, aux(5), conjug(5) As String
        Dim i, [long], j As Integer
        aux(0) = "avais "
        aux(1) = "avais "
        aux(2) = "avait "
        aux(3) = "avions "
        aux(4) = "aviez "
        aux(5) = "avaient "
        conjug(0) = "j' " & vbTab & vbTab
        conjug(1) = "tu " & vbTab & vbTab
        conjug(2) = "il, elle, on "
        conjug(3) = "nous " & vbTab
        conjug(4) = "vous " & vbTab
        conjug(5) = "ils, elles " & vbTab
        verbe = ""
        For i = 0 To 5
            verbe = verbe & conjug(i) & vbTab & aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = verbe
        i = 1
        For j = 0 To 5
            ' avais appears on rows 0 and 1; starting past the first match makes the second search
            ' find the copy on row 1.
            i = InStr(i + 1, Conjugaison.Text, aux(j), vbBinaryCompare)
            [long] = aux(j).Length
            Conjugaison.Select(i - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout as the passé composé, with the passé simple of avoir as auxiliary.
        Dim verbe, aux(5), conjug(5) As String
        Dim i, [long], j As Integer
        aux(0) = "eus "
        aux(1) = "eus "
        aux(2) = "eut "
        aux(3) = "eûmes "
        aux(4) = "eûtes "
        aux(5) = "eurent "
        conjug(0) = "j' " & vbTab & vbTab
        conjug(1) = "tu " & vbTab & vbTab
        conjug(2) = "il, elle, on "
        conjug(3) = "nous " & vbTab
        conjug(4) = "vous " & vbTab
        conjug(5) = "ils, elles " & vbTab
        verbe = ""
        For i = 0 To 5
            verbe = verbe & conjug(i) & vbTab & aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = verbe
        i = 1
        For j = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, aux(j), vbBinaryCompare)
            [long] = aux(j).Length
            Conjugaison.Select(i - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same layout as the passé composé, with the future of avoir as auxiliary.
        Dim verbe, aux(5), conjug(5) As String
        Dim i, [long], j As Integer
        aux(0) = "aurai "
        aux(1) = "auras "
        aux(2) = "aura "
        aux(3) = "aurons "
        aux(4) = "aurez "
        aux(5) = "auront "
        conjug(0) = "j' " & vbTab & vbTab
        conjug(1) = "tu " & vbTab & vbTab
        conjug(2) = "il, elle, on "
        conjug(3) = "nous " & vbTab
        conjug(4) = "vous " & vbTab
        conjug(5) = "ils, elles " & vbTab
        verbe = ""
        For i = 0 To 5
            verbe = verbe & conjug(i) & vbTab & aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = verbe
        i = 1
        For j = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, aux(j), vbBinaryCompare)
            [long] = aux(j).Length
            Conjugaison.Select(i - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next j
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The radical drops the last three characters, so moudre gives mou and the participle
        ' moulu; the infinitive needs at least three characters for Substring to succeed.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "lu"
        ' Stored for the elision test in the simple-tense handlers.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeMoudre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' This runs on every activation, but it resets the labels only when Aconjuguer has changed,
        ' so a verb picked in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as when a verb is picked in Verbes, so either path leaves the labels and
        ' premiereL in the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
