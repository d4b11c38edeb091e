''' <summary>
''' Conjugates a verb into eight French tenses, rebuilding the Conjugaison rich text box on each
''' tense button click and colouring part of every line. The stem, participle and premiereL are
''' derived from the infinitive, which comes from Aconjuguer when the form is activated or from the
''' Verbes list. The five simple tenses join a pronoun, the stem and a fixed ending per person, then
''' colour each ending red by counting back from each line feed. The four compound tenses join a
''' pronoun, an auxiliary form and the participle, then colour each auxiliary blue by searching for
''' it in order.
''' </summary>
Public Class TroisiemeCoudre
    ''' <summary>
    ''' First character of the infinitive. The six-pronoun simple tenses test it against a, e, i, o,
    ''' u and é to choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied to the form. It starts as Nothing, which VB string comparison
    ''' treats as equal to "", so an empty Aconjuguer is never applied.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Entries 0 to 5 are the six persons, tab-padded so that the stems line up. Entry 6 is the
    ''' elided form, used only for person 0. The red colouring counts back from each line end, so
    ''' pronoun widths can change without moving it.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to exactly four characters because the colouring loop selects the
        ' four characters before each line feed. A new or edited ending must keep that width.
        Dim terminaison() As String = {"ds  ", "ds  ", "d   ", "sons", "sez ", "sent"}

        Dim present As String = ""
        For i As Integer = 0 To (6 - 1)
            ' The vowel test only matters for i = 0. It matches lower-case letters and é only, so
            ' an infinitive starting with any other character keeps "je".
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                present = present & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                present = present & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        ' The text is set before colouring because the offsets are read back from Conjugaison.Text
        ' itself.
        Conjugaison.Text = present
        ' Starting at 1 makes the first search begin at character 2, which is fine because no line
        ' is empty.
        Dim position As Integer = 1
        Do While (position <> 0)
            ' Example for "coudre": line one is "je " plus two tabs, a tab, "cou" and "ds  ". Its
            ' line feed sits at 0-based 13, so InStr returns 14 and Select(9, 4) covers "ds  ".
            ' The offset assumes each line ends in a single LF in the RichTextBox text. Searching
            ' from position + 1 moves past the previous line feed.
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select((position - 5), 4)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are six characters wide to match Select(position - 7, 6) below. "saient" fills
        ' the width, and the others are padded with spaces.
        Dim terminaison() As String = {"sais  ", "sais  ", "sait  ", "sions ", "siez  ", "saient"}
        Dim imparfait As String = ""
        For i As Integer = 0 To (6 - 1)
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                imparfait = imparfait & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                imparfait = imparfait & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = imparfait
        Dim position As Integer = 1
        Do While (position <> 0)
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' For "coudre", line one is "je " plus three tabs, "cou" and "sais  ". The line feed
            ' is at 0-based 15, so InStr gives 16 and Select(9, 6) covers "sais  ".
            Conjugaison.Select((position - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Endings are five characters wide, paired with Select(position - 6, 5) in the loop below.
        Dim terminaison() As String = {"drai ", "dras ", "dra  ", "drons", "drez ", "dront"}
        Dim futur As String = ""
        For i As Integer = 0 To (6 - 1)
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                futur = futur & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                futur = futur & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = futur
        Dim position As Integer = 1
        Do While (position <> 0)
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select((position - 6), 5)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons and no pronoun. Its endings share the present
        ' tense's four-character width and offsets.
        Dim terminaison() As String = {"ds  ", "sons", "sez "}
        Dim imperatif As String = ""
        For i As Integer = 0 To (3 - 1)
            imperatif = imperatif & radical.Text & terminaison(i) & vbNewLine
        Next
        Conjugaison.Text = imperatif
        Dim position As Integer = 1
        Do While (position <> 0)
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select((position - 5), 4)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Endings are six characters wide to match Select(position - 7, 6). The circumflex in
        ' "sîmes" and "sîtes" counts as one character.
        Dim terminaison() As String = {"sis   ", "sis   ", "sit   ", "sîmes ", "sîtes ", "sirent"}
        Dim passesimple As String = ""
        For i As Integer = 0 To (6 - 1)
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                passesimple = passesimple & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                passesimple = passesimple & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = passesimple
        Dim position As Integer = 1
        Do While (position <> 0)
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select((position - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Auxiliary forms vary in length, so they are found by searching instead of by a fixed
        ' offset. The trailing space is part of each search string and of the coloured span.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every auxiliary used by these compound handlers starts with a vowel, so the first person
        ' is always "j' " and premiereL is not consulted.
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim passecompose As String = ""
        For i As Integer = 0 To (6 - 1)
            passecompose = passecompose & pronom1(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = passecompose
        Dim position As Integer = 1
        Dim taille As Integer
        Dim resultat As Integer
        ' resultat starts at 0, the Integer default, and walks the six persons in line order.
        Do While (resultat <= 6 - 1)
            ' Each search starts one past the previous match, so matches are taken top to bottom
            ' and an earlier line cannot be matched again.
            position = InStr(position + 1, Conjugaison.Text, terminaison(resultat))
            taille = terminaison(resultat).Length
            ' InStr counts from 1 and Select counts from 0, hence position - 1.
            Conjugaison.Select((position - 1), taille)
            Conjugaison.SelectionColor = Color.Blue
            resultat += 1
        Loop
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim PlusQueParfait As String = ""
        For i As Integer = 0 To (6 - 1)
            PlusQueParfait = PlusQueParfait & pronom1(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = PlusQueParfait
        Dim position As Integer = 1
        Dim taille As Integer
        Dim resultat As Integer
        Do While (resultat <= 6 - 1)
            ' "avais " occurs twice. The second search starts past the first match, so it lands on
            ' the tu line.
            position = InStr(position + 1, Conjugaison.Text, terminaison(resultat))
            taille = terminaison(resultat).Length
            Conjugaison.Select((position - 1), taille)
            Conjugaison.SelectionColor = Color.Blue
            resultat += 1
        Loop
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout as the passé composé, with the passé simple of avoir as the auxiliary.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim PasseAnterieur As String = ""
        For i As Integer = 0 To (6 - 1)
            PasseAnterieur = PasseAnterieur & pronom1(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = PasseAnterieur
        Dim position As Integer = 1
        Dim taille As Integer
        Dim resultat As Integer
        Do While (resultat <= 6 - 1)
            position = InStr(position + 1, Conjugaison.Text, terminaison(resultat))
            taille = terminaison(resultat).Length
            Conjugaison.Select((position - 1), taille)
            Conjugaison.SelectionColor = Color.Blue
            resultat += 1
        Loop
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' "aura " cannot match inside "auras " because the character after "aura" there is "s",
        ' not a space. The search therefore skips the tu line and finds the il line.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim FuturAnterieur As String = ""
        For i As Integer = 0 To (6 - 1)
            FuturAnterieur = FuturAnterieur & pronom1(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = FuturAnterieur
        Dim position As Integer = 1
        Dim taille As Integer
        Dim resultat As Integer
        Do While (resultat <= 6 - 1)
            position = InStr(position + 1, Conjugaison.Text, terminaison(resultat))
            taille = terminaison(resultat).Length
            Conjugaison.Select((position - 1), taille)
            Conjugaison.SelectionColor = Color.Blue
            resultat += 1
        Loop
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Mirrors the Activated handler so that picking a verb replaces whatever Aconjuguer
        ' supplied. The two derivations must stay in step.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem drops the last three characters, for example "coudre" gives "cou" and "cousu".
        ' The infinitive must have at least three characters.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "su"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Private Sub TroisiemeCoudre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeCoudre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated runs each time the form regains focus, so this sets the infinitive, stem and
        ' participle to Aconjuguer only when it has changed, and a verb chosen in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before applying, so later activations with the same value leave a verb picked
        ' in Verbes in place.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same stem, participle and premiereL derivation as the Verbes handler.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "su"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
