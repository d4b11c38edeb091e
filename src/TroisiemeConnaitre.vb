''' <summary>
''' Displays the conjugation of a verb ending in the five characters "aître". It cuts those five
''' characters off the infinitive to get a stem, then appends fixed endings to that stem.
''' Verbes_SelectedIndexChanged and the Activated handler fill infinitif, radical, participe and
''' premiereL, which the tense buttons then read, so one of them must run before a tense is clicked.
''' Each simple-tense button writes one line per person into Conjugaison and colours the endings
''' red. Each compound-tense button pairs a form of avoir with the participle and colours that form
''' blue.
''' </summary>
Public Class TroisiemeConnaitre

    ''' <summary>
    ''' Pronouns for the six persons, padded with tabs so the columns line up; index 6 replaces
    ''' index 0 when the infinitive starts with a vowel, giving "j' " instead of "je ".
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    ''' <summary>
    ''' First character of the loaded infinitive; the simple tenses test it to choose the elided
    ''' first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer most recently loaded by the Activated handler, compared on each
    ''' activation to decide whether to reload.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        ' Every ending is padded with spaces to seven characters, so the highlight loop below can
        ' find it at a fixed distance before each line feed.
        Dim terminaisons() As String = {"ais    ", "ais    ", "aît    ", "aissons", "aissez ", "aissent"}
        Dim i As Integer
        Dim p As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5
            ' Only the first person elides, and only for these six letters; an infinitive starting
            ' with any other letter keeps pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        ' Walks each line feed in the displayed text. InStr is 1-based, so the line feed sits at
        ' zero-based index p - 1 and the seven-character ending covers p - 8 through p - 2. Each
        ' search starts past the previous hit, and the loop ends when InStr returns 0.
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If p = 0 Then : Exit While
            Else
                Conjugaison.Select(p - 8, 7)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            End If
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        ' Endings are padded to nine characters, the width of "aissaient", to match Select(p - 10,
        ' 9) below.
        Dim terminaisons() As String = {"aissais  ", "aissais  ", "aissait  ", "aissions ", "aissiez  ", "aissaient"}
        Dim i As Integer
        Dim p As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)

            If p = 0 Then : Exit While
            Else
                Conjugaison.Select(p - 10, 9)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            End If
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        ' Future endings rebuild the full "aître" form on the stem; for example "conn" & "aîtrai "
        ' gives "connaîtrai".
        Dim terminaisons() As String = {"aîtrai ", "aîtras ", "aîtra  ", "aîtrons", "aîtrez ", "aîtront"}
        Dim i As Integer
        Dim p As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)

            If p = 0 Then : Exit While
            Else
                Conjugaison.Select(p - 8, 7)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            End If
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        ' Only three imperative persons and no pronouns, so the loop runs from 0 to 2 and each
        ' line starts directly with the stem; the endings keep the seven-character width the
        ' highlight expects.
        Dim terminaisons() As String = {"ais    ", "aissons", "aissez "}
        Dim i As Integer
        Dim p As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 2
            conj = conj & radical.Text & terminaisons(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)

            If p = 0 Then : Exit While
            Else
                Conjugaison.Select(p - 8, 7)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            End If
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        ' Passé simple endings are five characters wide, hence Select(p - 6, 5); for example
        ' "conn" & "us" gives "connus".
        Dim terminaisons() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim i As Integer
        Dim p As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conj
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)

            If p = 0 Then : Exit While
            Else
                Conjugaison.Select(p - 6, 5)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            End If
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        ' In the compound tenses this array holds the forms of avoir placed before the participle,
        ' not suffixes on the stem.
        Dim terminaisons() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list hides the field and always uses "j' ", since every form of avoir here
        ' begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim p As Integer
        Dim aux As Integer
        Dim i As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5

            conj = conj & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = conj
        ' Finds each auxiliary in turn, starting each search after the previous match so the six
        ' hits follow the six lines in order. Because p is 1-based, the selection starts at p - 1
        ' and spans the auxiliary including its trailing space.
        p = 1
        For i = 0 To 5
            p = InStr(p + 1, Conjugaison.Text, terminaisons(i), CompareMethod.Binary)
            aux = terminaisons(i).Length
            Conjugaison.Select(p - 1, aux)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click

        ' Plus-que-parfait: the imperfect of avoir before the participle, highlighted the same way
        ' as in PasseCompose_Click.
        Dim terminaisons() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim p As Integer
        Dim aux As Integer
        Dim i As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5

            conj = conj & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = conj
        p = 1
        For i = 0 To 5
            p = InStr(p + 1, Conjugaison.Text, terminaisons(i), CompareMethod.Binary)
            aux = terminaisons(i).Length
            Conjugaison.Select(p - 1, aux)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click

        ' Passé antérieur: the passé simple of avoir before the participle, highlighted the same
        ' way.
        Dim terminaisons() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim p As Integer
        Dim aux As Integer
        Dim i As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5

            conj = conj & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = conj
        p = 1
        For i = 0 To 5
            p = InStr(p + 1, Conjugaison.Text, terminaisons(i), CompareMethod.Binary)
            aux = terminaisons(i).Length
            Conjugaison.Select(p - 1, aux)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click

        ' Futur antérieur: the future of avoir before the participle, highlighted the same way.
        Dim terminaisons() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim p As Integer
        Dim aux As Integer
        Dim i As Integer
        Dim conj As String
        conj = ""
        For i = 0 To 5

            conj = conj & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = conj
        p = 1
        For i = 0 To 5
            p = InStr(p + 1, Conjugaison.Text, terminaisons(i), CompareMethod.Binary)
            aux = terminaisons(i).Length
            Conjugaison.Select(p - 1, aux)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged

        ' Loads the chosen verb; for example "connaître" (9 characters) gives radical "conn" and
        ' participe "connu". An item shorter than five characters makes Substring throw.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeConnaitre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs each time the window is activated, so returning to it reloads Aconjuguer only when it
        ' has changed since the last load, so a verb picked in Verbes is kept. Aconjuguer must hold
        ' an infinitive of at least five characters.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        ' Applies the same stem, participle and first-letter derivation as
        ' Verbes_SelectedIndexChanged, but to Aconjuguer instead of the list selection.
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
