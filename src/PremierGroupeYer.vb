''' <summary>
''' Conjugates a French verb whose infinitive ends in "yer", one tense per button, into a rich text
''' box. Verbes_SelectedIndexChanged or form activation derives the stem, the past participle and
''' the first letter from the infinitive. It stores them in the radical and participe boxes and in
''' premiereL, and every tense handler reads that state, so one of those two must run before a tense
''' button can produce sensible text. Simple tenses add a fixed-width ending to the stem and color
''' it red. Compound tenses put a form of avoir before the participle and color that auxiliary blue.
''' </summary>
Public Class PremierGroupeYer


    ''' <summary>
    ''' First character of the infinitive; the simple-tense handlers compare it with a, e, i, o, u
    ''' and é to decide whether the first person uses the elided pronoun.
    ''' </summary>
    Private premiereL As String
    ' Verb last loaded from AconjuguerG1, so that re-activating the form keeps the list choice.
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order, and index 6 is the elided first person, used
    ''' only in place of index 0. The tabs pad pronouns of different lengths so the stems line up in
    ''' a column.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to four characters, which lets the coloring loop below select a
        ' fixed four characters before each line break.
        Dim terminaison() As String = {"ie  ", "ies ", "ie  ", "yons", "yez ", "ient"}
        Dim c As String = ""

        For i As Int32 = 0 To 5
            ' Only the first person (i = 0) is elided; for example "employer" gives premiereL "e",
            ' so the first line is "j' " followed by the stem "emplo" and "ie  ".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                c = c & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = c

        ' Each built line ends in a line break, so the loop meets one break per person and colors
        ' the ending just before it; it stops when InStr returns 0 after the last break.
        Dim n As Int32 = 1
        While n <> 0
            ' InStr is 1-based and starts one past the previous hit, so the same break is never
            ' found twice.
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            ' The 0-based index of the break is n - 1, so starting four characters further back at
            ' n - 5 covers exactly the four-character ending.
            Conjugaison.Select(n - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' All six endings are six characters wide, matching the start n - 7 and length 6 used in
        ' the coloring loop below.
        Dim terminaison() As String = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"}
        Dim c As String = ""

        For i As Int32 = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                c = c & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = c

        Dim n As Int32 = 1
        While n <> 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Conjugaison.Select(n - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaison1() As String = {"errai ", "erras ", "erra  ", "errons", "errez ", "erront"}
        ' For any other stem the whole stem is kept; for example "netto" plus "ierai " gives
        ' "nettoierai".
        Dim terminaison2() As String = {"ierai ", "ieras ", "iera  ", "ierons", "ierez ", "ieront"}
        Dim c As String = ""
        Dim a As String

        ' Only the stems "envo" and "renvo" take the "err" future. Any other stem
        ' goes to the "ier" branch.
        If radical.Text = "envo" Or radical.Text = "renvo" Then
            ' Drops the stem's last letter, which the "err" endings replace; for example "envo"
            ' becomes "env", and with "errai " it gives "enverrai".
            a = radical.Text.Substring(0, radical.Text.Length - 1)
            For i As Int32 = 0 To 5
                If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                    c = c & pronom(6) & vbTab & a & terminaison1(i) & vbNewLine
                Else
                    c = c & pronom(i) & vbTab & a & terminaison1(i) & vbNewLine
                End If
            Next
        Else
            For i As Int32 = 0 To 5
                If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                    c = c & pronom(6) & vbTab & radical.Text & terminaison2(i) & vbNewLine
                Else
                    c = c & pronom(i) & vbTab & radical.Text & terminaison2(i) & vbNewLine
                End If
            Next
        End If
        Conjugaison.Text = c
        Dim j As Int32 = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            Conjugaison.Select(j - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons and no pronoun, so each line holds just the stem
        ' and ending; the endings stay four wide so the n - 5 selection still fits.
        Dim terminaison() As String = {"ie  ", "yons", "yez "}
        Dim c As String = ""

        For i As Int32 = 0 To 2
            c = c & radical.Text & terminaison(i) & vbNewLine
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        While n <> 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Conjugaison.Select(n - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Padded to six characters like the imparfait and futur endings so the six-character
        ' selection below fits; in the "ya    " entry, four of the six characters are padding.
        Dim terminaison() As String = {"yai   ", "yas   ", "ya    ", "yâmes ", "yâtes ", "yèrent"}
        Dim c As String = ""
        For i As Int32 = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                c = c & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        While n <> 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Conjugaison.Select(n - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Local array hides the field; every auxiliary here starts with a vowel, so the first
        ' person is always "j' " whatever the verb.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim c As String = ""
        For i As Int32 = 0 To 5
            c = c & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        Dim a As Int32
        For i As Int32 = 0 To 5
            ' Looks for each auxiliary in line order, starting just past the previous match, so
            ' repeated forms land on their own lines; the two "avais " lines in the
            ' plus-que-parfait are an example.
            n = InStr(n + 1, Conjugaison.Text, terminaison(i))
            a = terminaison(i).Length
            ' InStr's 1-based position minus one gives the 0-based start that Select expects, and
            ' the length includes the trailing space.
            Conjugaison.Select(n - 1, a)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim c As String = ""
        For i As Int32 = 0 To 5
            c = c & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        Dim a As Int32
        For i As Int32 = 0 To 5
            n = InStr(n + 1, Conjugaison.Text, terminaison(i))
            a = terminaison(i).Length
            Conjugaison.Select(n - 1, a)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout and blue coloring as the passé composé, with the past historic of avoir as
        ' auxiliary.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim c As String = ""
        For i As Int32 = 0 To 5
            c = c & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        Dim a As Int32
        For i As Int32 = 0 To 5
            n = InStr(n + 1, Conjugaison.Text, terminaison(i))
            a = terminaison(i).Length
            Conjugaison.Select(n - 1, a)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same layout again, with the future of avoir as auxiliary.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim c As String = ""
        For i As Int32 = 0 To 5
            c = c & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = c
        Dim n As Int32 = 1
        Dim a As Int32
        For i As Int32 = 0 To 5
            n = InStr(n + 1, Conjugaison.Text, terminaison(i))
            a = terminaison(i).Length
            Conjugaison.Select(n - 1, a)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Only spaces are trimmed from the list entry; tabs or other padding would stay in the
        ' infinitive.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        ' Drops the three-letter "yer" ending, so "nettoyer" gives "netto"; an infinitive shorter
        ' than three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' "netto" plus "yé" gives "nettoyé", which the compound tenses place after the auxiliary.
        participe.Text = radical.Text & "yé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    Private Sub PremierGroupeYer_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Returns before touching any box while AconjuguerG1 still matches, so only a new value
        ' resets the infinitive, stem, participle and first letter.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        ' Same derivation as in Verbes_SelectedIndexChanged, applied to the verb passed in through
        ' AconjuguerG1.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "yé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
