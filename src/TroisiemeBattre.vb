''' <summary>
''' Conjugates a verb of the battre pattern into a chosen tense and shows it in Conjugaison, one
''' person per line, with the ending or auxiliary colored. Picking a verb in Verbes, or activating
''' the form with a new Aconjuguer value, fills infinitif, radical and participe and stores the
''' verb's first letter in premiereL. Each tense button then builds its table from the text those
''' handlers left in radical or participe, plus that tense's own list of endings. Simple tenses
''' color the ending red and compound tenses color the auxiliary blue.
''' </summary>
Public Class TroisiemeBattre


    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded; simple tenses test it to
    ''' choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Aconjuguer value last copied into the form, so the Activated handler can tell whether it has
    ''' changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the verb forms line up in one column; index 6 is the elided form
    ''' used instead of index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
        "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded with spaces to the same five characters, which lets the coloring
        ' loop below find it by a fixed offset from the line break.
        Dim terminaison() As String = {"ts   ", "ts   ", "t    ", "ttons", "ttez ", "ttent"}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            ' Only the first person singular is elided, and only for these exact lowercase
            ' letters, so abattre gives "j' abats" while battre gives "je bats".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or _
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        While i <> 0
            ' InStr is 1-based and searches from just past the previous match; it returns 0 after
            ' the last line break, which ends the loop.
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit While
            End If
            ' If a line break sits at 1-based position p, the five ending characters sit at
            ' zero-based p-6 to p-2, so Select(p-6, 5) covers exactly them, padding included. This
            ' works only while each line break in the box's text is one character.
            t = i - (6)
            Conjugaison.Select(t, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to seven characters, matching the offset of 8 and length of 7 used
        ' when coloring.
        Dim terminaison() As String = {"ttais  ", "ttais  ", "ttait  ", "ttions ", "ttiez  ", "ttaient"}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or _
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit While
            End If
            ' Same arithmetic as in the present tense, shifted by two because the endings are two
            ' characters wider.
            t = i - (8)
            Conjugaison.Select(t, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Padded to six characters, which gives the offset of 7 and length of 6 below.
        Dim terminaison() As String = {"ttrai ", "ttras ", "ttra  ", "ttrons", "ttrez ", "ttront"}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or _
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit While
            End If
            t = i - (7)
            Conjugaison.Select(t, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only the three imperative persons, with no pronoun, so each line is just the radical and
        ' its ending.
        Dim terminaison() As String = {"ts   ", "ttons", "ttez "}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            Texte = Texte & radical.Text & terminaison(i) & vbCrLf
            i = i + 1
        Loop While i <= 2
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit While
            End If
            t = i - (6)
            Conjugaison.Select(t, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' The longest ending, ttirent, is seven characters, and the others are padded to that
        ' width for the offset of 8 below.
        Dim terminaison() As String = {"ttis   ", "ttis   ", "ttit   ", "ttîmes ", "ttîtes ", "ttirent"}
        Dim Texte As String
        Dim radic As String
        radic = radical.Text.Substring(0, Len(radical.Text) - 1)
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or _
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit While
            End If
            t = i - (8)
            Conjugaison.Select(t, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Compound tenses put the auxiliary before participe.Text; the trailing space in each
        ' entry separates it from the participle.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list hides the field, so the elided "j' " is always used, since every
        ' auxiliary here starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
        "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        Dim h As Integer
        h = 0
        Do
            ' Unlike the simple tenses, the position comes from searching for the auxiliary
            ' itself. Each search starts just past the previous match, so the six auxiliaries are
            ' found in line order.
            i = InStr(i + 1, Conjugaison.Text, terminaison(h))
            t = terminaison(h).Length
            ' InStr returns a 1-based position, so subtracting 1 gives the zero-based start that
            ' Select expects.
            Conjugaison.Select(i - 1, t)
            Conjugaison.SelectionColor = Color.Blue
            h = h + 1
        Loop While h <= 5
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' The endings have different lengths, so coloring uses each entry's own Length rather than
        ' a fixed width.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
        "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        Dim h As Integer
        h = 0
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(h))
            t = terminaison(h).Length
            Conjugaison.Select(i - 1, t)
            Conjugaison.SelectionColor = Color.Blue
            h = h + 1
        Loop While h <= 5
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The auxiliary is avoir in the passé simple; the coloring finds each form in order, as in
        ' the passé composé.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
        "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        Dim h As Integer
        h = 0
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(h))
            t = terminaison(h).Length
            Conjugaison.Select(i - 1, t)
            Conjugaison.SelectionColor = Color.Blue
            h = h + 1
        Loop While h <= 5
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The auxiliary is avoir in the future, placed before the participle and colored blue like
        ' the other compound tenses.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", _
        "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Texte = ""
        Dim i As Integer
        i = 0
        Do
            Texte = Texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = Texte
        'format Texte
        i = 1
        Dim t As Integer
        Dim h As Integer
        h = 0
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(h))
            t = terminaison(h).Length
            Conjugaison.Select(i - 1, t)
            Conjugaison.SelectionColor = Color.Blue
            h = h + 1
        Loop While h <= 5
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last four characters removes "ttre", so battre gives radical "ba" and
        ' participe "battu". The infinitive needs at least four characters for this Substring.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "ttu"
        ' Only the first character is kept; the simple-tense handlers compare it with the vowel
        ' list to decide on elision.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    ''' <summary>
    ''' Activated fires each time this form becomes active again, so infinitif is reset from
    ''' Aconjuguer only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeBattre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in the Verbes handler, so both ways of loading a verb leave radical,
        ' participe and premiereL in the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "ttu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
