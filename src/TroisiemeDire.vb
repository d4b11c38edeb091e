''' <summary>
''' Shows conjugation tables for dire and its compounds in a rich text box. Picking a verb from the
''' list, or activating the form with a new value of Aconjuguer, sets four values: the infinitive, a
''' stem made by dropping its last three letters, the past participle and the first letter. Each
''' simple-tense button builds six lines (three for the imperative) from a pronoun column and the
''' stem plus a padded ending, writes them to Conjugaison and colors the endings red. The compound
''' tenses instead join an auxiliary form to the participle and color the auxiliary blue. A verb
''' must be set before any tense button is pressed, because the tables read those stored values.
''' </summary>
Public Class TroisiemeDire

    ''' <summary>
    ''' First letter of the infinitive; when it is a, e, i, o, u or é, the simple tenses swap the
    ''' first-person pronoun for the elided form.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the verb forms line up in one column; index 6 is the elided "j' "
    ''' used only for row 0, and the third-person entry ends in a space instead of a tab.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on" + " ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim idx As Integer
        ' Every ending is padded with spaces to five characters, so the coloring loop below can
        ' select a fixed-width block just before each line break.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "isons", "ites ", "isent"}
        ' Only dire and redire keep "ites"; the other compounds take "isez".
        If infinitif.Text <> "dire" And infinitif.Text <> "redire" Then terminaison(4) = "isez "
        Dim texte As String = ""

        For a = 0 To 5
            ' Only row 0 checks the vowel, so "interdire" gives "j'" on the first line while every
            ' other row keeps its normal pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text + terminaison(a) & vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text + terminaison(a) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte

        ' Each line ends with its padded ending followed by one line-break character in the box's
        ' text. The loop walks those breaks in turn and stops when InStr returns 0 after the last
        ' line.
        idx = 1
        While (idx <> 0)
            idx = InStr(idx + 1, Conjugaison.Text, vbLf)
            If idx = 0 Then Exit While
            ' Worked example for dire: the stem is "d", and the first line is "je " plus three
            ' tabs, "d", and "is   ", which is 12 characters. Its break is at 1-based position 13,
            ' so Select(7, 5) covers the ending.
            Conjugaison.Select(idx - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim idx As Integer
        ' Endings are padded to seven characters, the length of "isaient", which is why the
        ' selection below starts 8 before the break and spans 7.
        Dim terminaison() As String = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Dim texte As String = ""

        For a = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text + terminaison(a) & vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text + terminaison(a) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte

        idx = 1
        While (idx <> 0)
            idx = InStr(idx + 1, Conjugaison.Text, vbLf)
            If idx = 0 Then Exit While
            Conjugaison.Select(idx - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim idx As Integer
        Dim terminaison() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim texte As String = ""

        For a = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text + terminaison(a) & vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text + terminaison(a) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte

        idx = 1
        While (idx <> 0)
            idx = InStr(idx + 1, Conjugaison.Text, vbLf)
            If idx = 0 Then Exit While
            Conjugaison.Select(idx - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim idx As Integer
        Dim texte As String = ""
        ' The imperative has three rows without pronouns, so the vous form is index 2 here rather
        ' than 4.
        Dim terminaison() As String = {"is   ", "isons", "ites "}
        If infinitif.Text <> "dire" And infinitif.Text <> "redire" Then terminaison(2) = "isez "
        For a = 0 To 2
            texte = texte & radical.Text + terminaison(a) & vbCrLf
        Next
        Conjugaison.Text = texte

        idx = 1
        While (idx <> 0)
            idx = InStr(idx + 1, Conjugaison.Text, vbLf)
            If idx = 0 Then Exit While
            Conjugaison.Select(idx - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim idx As Integer
        ' Uses the same stem as the present; the singular endings are the same, and only the
        ' plural ones differ.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim texte As String = ""
        Dim radic As String

        radic = radical.Text.Substring(0, Len(radical.Text) - 1)

        For a = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text + terminaison(a) & vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text + terminaison(a) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte

        idx = 1
        While (idx <> 0)
            idx = InStr(idx + 1, Conjugaison.Text, vbLf)
            If idx = 0 Then Exit While
            Conjugaison.Select(idx - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim idx, p As Integer
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list hides the field and always starts with "j' ", since every auxiliary form
        ' used by the compound tenses begins with a vowel.
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on" + " ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim texte As String = ""

        For a = 0 To 5
            texte = texte & pronom(a) & vbTab & terminaison(a) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        idx = 1
        For b = 0 To 5
            ' Each search starts one past the start of the previous match, so the six auxiliaries
            ' are found row by row in order.
            idx = InStr(idx + 1, Conjugaison.Text, terminaison(b))
            p = terminaison(b).Length
            ' InStr returns a 1-based position while Select takes a 0-based start, hence the minus
            ' one; the length includes the trailing space.
            Conjugaison.Select(idx - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim idx, p As Integer
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on" + " ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim texte As String = ""

        For a = 0 To 5
            texte = texte & pronom(a) & vbTab & terminaison(a) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        idx = 1
        For b = 0 To 5
            ' The search order matters here: "avais " appears in rows 0 and 1, and starting past
            ' the first match makes the second search land on row 1.
            idx = InStr(idx + 1, Conjugaison.Text, terminaison(b))
            p = terminaison(b).Length
            Conjugaison.Select(idx - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim idx, p As Integer
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on" + " ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        Dim texte As String = ""
        For a = 0 To 5
            texte = texte & pronom(a) & vbTab & terminaison(a) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        idx = 1
        For b = 0 To 5
            idx = InStr(idx + 1, Conjugaison.Text, terminaison(b))
            p = terminaison(b).Length
            Conjugaison.Select(idx - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim idx, p As Integer
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on" + " ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        Dim texte As String = ""
        For a = 0 To 5
            texte = texte & pronom(a) & vbTab & terminaison(a) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        idx = 1
        For b = 0 To 5
            idx = InStr(idx + 1, Conjugaison.Text, terminaison(b))
            p = terminaison(b).Length
            Conjugaison.Select(idx - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem removes "ire", so "contredire" gives stem "contred" and participle "contredit".
        ' The selected text must have at least three characters for Substring to accept the
        ' length.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "it"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation, not only the first, so the verb is reset to Aconjuguer only
    ''' when Aconjuguer has changed since the last activation.
    ''' </summary>
    Private Sub TroisiemeDire_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives the stem, participle and first letter exactly as the list handler does, so both
        ' entry points leave the tense buttons the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "it"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
