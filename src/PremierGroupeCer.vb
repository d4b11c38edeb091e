''' <summary>
''' Builds conjugation tables for French verbs ending in -cer and shows them in the Conjugaison box,
''' with each ending or auxiliary colored. A verb comes either from the Verbes list or, on
''' activation, from AconjuguerG1. Both handlers cut off the last three letters to get the radical,
''' derive the participle, the first letter and the è stem radi1, and store them in fields that
''' every tense button then reads. Simple tenses join pronoun, stem and a padded ending and color
''' the last characters of each line red. Compound tenses join a form of avoir with the participle
''' and color the auxiliary blue.
''' </summary>
Public Class PremierGroupeCer

    ''' <summary>
    ''' Set only when the radical ends in a plain e; futur_Click then builds every person from
    ''' radi1, e.g. radical "dépe" gives "dépècerai".
    ''' </summary>
    Dim peser As Boolean 'Utilisé pour le futur

    ''' <summary>
    ''' Radical with its final é or e turned into è, e.g. "rapié" gives "rapiè"; otherwise a copy of
    ''' the radical.
    ''' </summary>
    Dim radi1 As String ' Utilisé lorsque le radical se termine par un é ou un e à transformer en è
    Dim radi2 As String
    ''' <summary>
    ''' Tested against a, e, i, o, u and é to choose the elided pronoun pronom(6) for the first
    ''' person; any other letter keeps "je".
    ''' </summary>
    Dim premiereL As String ' Acceuille la première lettre afin de savoir si pronom je devient j'
    ''' <summary>
    ''' Last AconjuguerG1 value loaded by PremierGroupeCer_Activated, used to skip reloading when it
    ''' has not changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    Dim radi As String 'Radical

    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order and index 6 is the elided first person; the tabs
    ''' pad the short pronouns so the verb forms line up in one column.
    ''' </summary>
    Dim pronom As String() = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to four characters because the coloring loop below selects a
        ' fixed four characters before each line break.
        Dim terminasons() As String = {"ce  ", "ces ", "ce  ", "çons", "cez ", "cent"}


        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 2

            ' Only the first person is elided, e.g. "effacer" starts with e and gives "j'"
            ' followed by "efface".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radi1 & terminasons(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radi1 & terminasons(i) & vbCrLf
            End If

        Next

        ' Nous and vous keep the plain radical while ils takes radi1, so "rapiécer" gives
        ' "rapiéçons" but "rapiècent".
        For i = 3 To 5
            If i = 5 Then
                texte = texte & pronom(i) & vbTab & radi1 & terminasons(i) & vbCrLf

            Else
                texte = texte & pronom(i) & vbTab & radi & terminasons(i) & vbCrLf
            End If

        Next
        Conjugaison.Text = texte

        Dim u As Integer
        u = 1
        While (u <> 0)
            ' InStr is 1-based and resumes just past the previous match, so each pass finds the
            ' next line feed; after the last line it returns 0 and the loop stops.
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit While
            End If
            ' Selects the four characters ending just before the line feed, which is the padded
            ' ending of that row.
            Conjugaison.Select(u - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Six-character endings to match the Select(u - 7, 6) below; the cedilla appears before a
        ' only, and the c stays plain before i.
        Dim terminasons() As String = {"çais  ", "çais  ", "çait  ", "cions ", "ciez  ", "çaient"}


        Dim texte As String = ""
        Dim i As Integer


        For i = 0 To 5


            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radi & terminasons(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radi & terminasons(i) & vbCrLf
            End If


        Next
        Conjugaison.Text = texte

        'Coloration verbale
        Dim u As Integer
        u = 1
        While (u <> 0)
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit While
            End If

            Conjugaison.Select(u - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings keep the full "cer" because the radical lacks it, e.g. "pla" gives "placerai".
        Dim terminasons As String() = {"cerai ", "ceras ", "cera  ", "cerons", "cerez ", "ceront"}

        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 5


            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then

                ' With peser the è stem is used; otherwise the radical text box is read directly,
                ' so an edit made there after loading shows up in this tense only.
                If peser Then

                    texte = texte & pronom(6) & vbTab & radi1 & terminasons(i) & vbCrLf
                Else
                    texte = texte & pronom(6) & vbTab & radical.Text & terminasons(i) & vbCrLf
                End If

            Else
                If peser Then
                    texte = texte & pronom(i) & vbTab & radi1 & terminasons(i) & vbCrLf
                Else
                    texte = texte & pronom(i) & vbTab & radical.Text & terminasons(i) & vbCrLf
                End If

            End If

        Next
        Conjugaison.Text = texte
        Dim u As Integer
        u = 1
        While (u <> 0)
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit While
            End If
            Conjugaison.Select(u - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Three persons (tu, nous, vous) with no pronouns; the first uses radi1 like the present
        ' singular, the other two the plain radical.
        Dim terminasons() As String = {"ce  ", "çons", "cez "}


        Dim texte As String = ""
        Dim i As Integer
        For i = 0 To 2

            If i = 0 Then
                texte = texte & radi1 & terminasons(i) & vbCrLf
            Else
                texte = texte & radi & terminasons(i) & vbCrLf

            End If
        Next
        Conjugaison.Text = texte
        Dim u As Integer
        u = 1
        While (u <> 0)
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit While
            End If
            Conjugaison.Select(u - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Every person uses the plain radical; each ending is padded to six characters for the red
        ' selection below.
        Dim terminasons() As String = {"çai   ", "ças   ", "ça    ", "çâmes ", "çâtes ", "cèrent"}

        Dim texte As String = ""

        Dim i As Integer
        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radi & terminasons(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radi & terminasons(i) & vbCrLf
            End If

        Next
        Conjugaison.Text = texte

        'Coloration verbale
        Dim u As Integer
        u = 1
        While (u <> 0)
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit While
            End If
            Conjugaison.Select(u - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Local list hides the field and always starts with "j' ", since every avoir form used by
        ' the compound tenses begins with a vowel, so no first-letter test is needed.
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim texte As String = ""

        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & avoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        'Coloration de l'auxiliaire avoir
        Dim u As Integer
        u = 1

        Dim lav As Integer
        For i = 0 To 5
            ' Each auxiliary is looked for after the previous match, so the rows are colored in
            ' order from top to bottom.
            u = InStr(u + 1, Conjugaison.Text, avoir(i))
            lav = avoir(i).Length


            ' InStr gives a 1-based position, so u - 1 is the start index for Select; the length
            ' includes the trailing space.
            Conjugaison.Select(u - 1, lav)
            Conjugaison.SelectionColor = Color.Blue
        Next


    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim texte As String = ""

        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & avoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        'Coloration de l'auxiliaire avoir
        Dim u As Integer
        u = 1
        Dim lav As Integer
        For i = 0 To 5
            ' Resuming one past the previous match makes the second "avais " land on row two
            ' instead of matching row one again.
            u = InStr(u + 1, Conjugaison.Text, avoir(i))
            lav = avoir(i).Length


            Conjugaison.Select(u - 1, lav)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout and blue coloring as PasseCompose, with the passé simple forms of avoir as
        ' auxiliary.
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}

        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim texte As String = ""

        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & avoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        'Coloration de l'auxiliaire avoir
        Dim u As Integer
        u = 1
        Dim lav As Integer
        For i = 0 To 5
            u = InStr(u + 1, Conjugaison.Text, avoir(i))
            lav = avoir(i).Length

            Conjugaison.Select(u - 1, lav)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same layout again, with the future forms of avoir as auxiliary.
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim texte As String = ""

        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & avoir(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte

        'Coloration de l'auxiliaire avoir
        Dim u As Integer
        u = 1
        Dim lav As Integer
        For i = 0 To 5
            u = InStr(u + 1, Conjugaison.Text, avoir(i))

            lav = avoir(i).Length


            Conjugaison.Select(u - 1, lav)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged


        'Initialisatin des variables
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)

        ' Dropping the last three characters removes "cer", e.g. "placer" gives "pla" and
        ' participle "placé"; an infinitive shorter than three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cé"

        radi = radical.Text
        ' Only this first character drives the elision test in the simple tenses.
        premiereL = infinitif.Text.Substring(0, 1) 'Première Lettre du verbe  à l'indicatif présent

        peser = False

        ' LastIndexOf equals the last index only when the radical ends in é, e.g. "rapié" gives 4
        ' = 5 - 1, so radi1 becomes "rapiè".
        Dim pos As Integer = radical.Text.LastIndexOf("é")

        If (pos = (radical.Text.Length - 1)) Then
            radi1 = radical.Text.Substring(0, pos) & "è"
        Else
            radi1 = radical.Text
        End If
        ' The e check runs second and can overwrite radi1, also setting peser, e.g. "dépe" gives
        ' "dépè".
        pos = radical.Text.LastIndexOf("e")


        If (pos = (radical.Text.Length - 1)) Then
            radi1 = radical.Text.Substring(0, pos) & "è"
            peser = True

        End If


    End Sub

    ''' <summary>
    ''' This runs each time the form is activated, so the verb is reset from AconjuguerG1 whenever
    ''' the form regains focus, but only when it has changed since the last load, so a verb picked
    ''' in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeCer_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' VB string equality treats Nothing as empty, so when AconjuguerG1 is empty the first
        ' activation exits here without loading.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        'Initialisatin des variables
        infinitif.Text = AconjuguerG1

        ' Same derivation as Verbes_SelectedIndexChanged except the value is not trimmed; the two
        ' blocks must be kept in step.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cé"

        radi = radical.Text
        premiereL = infinitif.Text.Substring(0, 1) 'Première Lettre du verbe  à l'indicatif présent

        peser = False

        Dim pos As Integer = radical.Text.LastIndexOf("é")

        If (pos = (radical.Text.Length - 1)) Then
            radi1 = radical.Text.Substring(0, pos) & "è"
        Else
            radi1 = radical.Text
        End If
        pos = radical.Text.LastIndexOf("e")


        If (pos = (radical.Text.Length - 1)) Then
            radi1 = radical.Text.Substring(0, pos) & "è"
            peser = True

        End If

    End Sub


End Class
