''' <summary>
''' Displays conjugations of verbs built on one pattern in the rich-text box Conjugaison, one person
''' per line. Choosing a verb in the Verbes list fills infinitif, radical and participe and stores
''' the verb's first letter in premiereL. Activating the form after ModuleTroisiemeGroupe.Aconjuguer
''' has changed does the same. Each tense button then reads those fields. Simple tenses join a
''' pronoun, radical.Text and a padded ending, then color each ending red; compound tenses join a
''' pronoun, an auxiliary form and participe.Text, then color the auxiliary blue.
''' </summary>
Public Class TroisiemeCouvrir
    ''' <summary>
    ''' First character of the current infinitive, set whenever a verb is loaded; the simple-tense
    ''' handlers compare it with lowercase vowels and é to choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Tabs pad the short pronouns so the verb column lines up; indices 0 to 5 follow the six
    ''' persons, and index 6 is the elided first-person form used before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab,
                    "vous " + vbTab, "ils, elles " + vbTab,
                    "j" + "' " + vbTab + vbTab}

    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles present.Click
        ' Each ending is padded with spaces to four characters, so the red highlight below can
        ' select a fixed-width slot at the end of every line.
        Dim terminaisons() = {"re  ", "res ", "re  ", "rons", "rez ", "rent"}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            ' Only the first person (compteur = 0) switches to pronom(6); the test is
            ' case-sensitive, so an uppercase vowel keeps the plain pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                RenduConjugaison = RenduConjugaison + pronom(6) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            Else
                RenduConjugaison = RenduConjugaison + pronom(compteur) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            End If
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        ' Starting at 1 makes the first InStr call search from position 2; each later call resumes
        ' just past the previous line feed, and a zero result ends the loop.
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, vbLf, vbBinaryCompare)
            If compteur = 0 Then Exit Do
            ' InStr returns a 1-based position, so the line feed sits at 0-based index compteur -
            ' 1, and this selects the four characters just before it. Example: a line feed found
            ' at 18 gives Select(13, 4), covering 0-based indices 13 to 16.
            Me.Conjugaison.Select(compteur - 5, 4)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to six characters to match Select(compteur - 7, 6) in the highlight
        ' loop below.
        Dim terminaisons() = {"rais  ", "rais  ", "rait  ", "rions ", "riez  ", "raient"}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                RenduConjugaison = RenduConjugaison + pronom(6) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            Else
                RenduConjugaison = RenduConjugaison + pronom(compteur) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            End If
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, vbLf, vbBinaryCompare)
            If compteur = 0 Then Exit Do
            Me.Conjugaison.Select(compteur - 7, 6)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles futur.Click
        ' This uses the same six-character padding as the imparfait, so the highlight offsets are
        ' identical.
        Dim terminaisons() = {"rirai ", "riras ", "rira  ", "rirons", "rirez ", "riront"}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                RenduConjugaison = RenduConjugaison + pronom(6) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            Else
                RenduConjugaison = RenduConjugaison + pronom(compteur) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            End If
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, vbLf, vbBinaryCompare)
            If compteur = 0 Then Exit Do
            Me.Conjugaison.Select(compteur - 7, 6)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles imperatif.Click
        ' Only three imperative persons are built, so no pronoun is written and the loop stops at
        ' index 2; the four-character padding matches Select(compteur - 5, 4).
        Dim terminaisons() = {"re  ", "rons", "rez "}

        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            RenduConjugaison = RenduConjugaison + radical.Text + terminaisons(compteur) + vbNewLine
            compteur = compteur + 1
        Loop While compteur <= 2
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, vbLf, vbBinaryCompare)

            If compteur = 0 Then Exit Do
            Me.Conjugaison.Select(compteur - 5, 4)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles PasseSimple.Click
        ' These are six-character endings, the width the highlight loop's Select(compteur - 7, 6)
        ' expects.
        Dim terminaisons() = {"ris   ", "ris   ", "rit   ", "rîmes ", "rîtes ", "rirent"}
        Dim radicalC As String
        radicalC = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                RenduConjugaison = RenduConjugaison + pronom(6) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            Else
                RenduConjugaison = RenduConjugaison + pronom(compteur) + vbTab + radical.Text + terminaisons(compteur) + vbNewLine
            End If
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Do While compteur <> 0
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, vbLf, vbBinaryCompare)
            If compteur = 0 Then Exit Do
            Me.Conjugaison.Select(compteur - 7, 6)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles PasseCompose.Click
        ' Each auxiliary form ends with a space that separates it from participe.Text; the lengths
        ' vary, so the highlight uses each string's own length rather than fixed padding.
        Dim terminaisons() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}

        ' The first entry is already elided because every auxiliary form here starts with a vowel,
        ' so no premiereL test is needed.
        Dim pronomCompose() = {"j" + "' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab,
                               "vous " + vbTab, "ils, elles " + vbTab}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            RenduConjugaison = RenduConjugaison + pronomCompose(compteur) + vbTab + terminaisons(compteur) + participe.Text + vbNewLine
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Dim entier As Integer
        Dim compteur2 = 0
        Do
            ' Each auxiliary is searched from one past the previous match, so the six searches
            ' walk down the lines in order; subtracting 1 from the 1-based result gives the
            ' 0-based start for Select.
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, terminaisons(compteur2), CompareMethod.Binary)
            entier = terminaisons(compteur2).Length
            Me.Conjugaison.Select(compteur - 1, entier)
            Me.Conjugaison.SelectionColor = Color.Blue
            compteur2 = compteur2 + 1
        Loop While compteur2 <= 5
    End Sub

    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles PlusParfait.Click
        ' This has the same layout as the passé composé handler, with imperfect auxiliary forms;
        ' the blue highlight loop works the same way.
        Dim terminaisons() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        Dim pronomCompose() = {"j" + "' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab,
                               "vous " + vbTab, "ils, elles " + vbTab}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            RenduConjugaison = RenduConjugaison + pronomCompose(compteur) + vbTab + terminaisons(compteur) + participe.Text + vbNewLine
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Dim entier As Integer
        Dim compteur2 = 0
        Do
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, terminaisons(compteur2), CompareMethod.Binary)
            entier = terminaisons(compteur2).Length
            Me.Conjugaison.Select(compteur - 1, entier)
            Me.Conjugaison.SelectionColor = Color.Blue
            compteur2 = compteur2 + 1
        Loop While compteur2 <= 5
    End Sub

    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles PasseAnterieur.Click
        ' The auxiliary forms are in the passé simple; the pronouns and highlighting match the
        ' other compound tenses.
        Dim terminaisons() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}

        Dim pronomCompose() = {"j" + "' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab,
                               "vous " + vbTab, "ils, elles " + vbTab}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            RenduConjugaison = RenduConjugaison + pronomCompose(compteur) + vbTab + terminaisons(compteur) + participe.Text + vbNewLine
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Dim entier As Integer
        Dim compteur2 = 0
        Do
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, terminaisons(compteur2), CompareMethod.Binary)
            entier = terminaisons(compteur2).Length
            Me.Conjugaison.Select(compteur - 1, entier)
            Me.Conjugaison.SelectionColor = Color.Blue
            compteur2 = compteur2 + 1
        Loop While compteur2 <= 5
    End Sub

    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles FuturAnterieur.Click
        ' The auxiliary forms are in the future; the layout and the blue highlight follow the
        ' passé composé handler.
        Dim terminaisons() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        Dim pronomCompose() = {"j" + "' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab,
                               "vous " + vbTab, "ils, elles " + vbTab}
        Dim RenduConjugaison As String
        RenduConjugaison = ""
        Dim compteur As Integer = 0
        Do
            RenduConjugaison = RenduConjugaison + pronomCompose(compteur) + vbTab + terminaisons(compteur) + participe.Text + vbNewLine
            compteur = compteur + 1
        Loop While compteur <= 5
        Conjugaison.Text = RenduConjugaison
        compteur = 1
        Dim entier As Integer
        Dim compteur2 = 0
        Do
            compteur = InStr(compteur + 1, Me.Conjugaison.Text, terminaisons(compteur2), CompareMethod.Binary)
            entier = terminaisons(compteur2).Length
            Me.Conjugaison.Select(compteur - 1, entier)
            Me.Conjugaison.SelectionColor = Color.Blue
            compteur2 = compteur2 + 1
        Loop While compteur2 <= 5
    End Sub

    Private Sub radical_Click(sender As System.Object, e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected item is taken as the infinitive, and radical and participe are derived from
        ' it, so the three boxes stay consistent.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters: a seven-letter infinitive such as couvrir gives couv,
        ' and the participle then becomes couvert. An infinitive shorter than three characters
        ' makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "ert"
        ' Substring(0, 1) requires a non-empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. The fields are reloaded from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when that value has changed since the last load,
    ''' so a verb picked in the list is kept.
    ''' </summary>
    Private dernierAconjuguer As String
    Private Sub TroisiemeCouvrir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This is the same derivation as in Verbes_SelectedIndexChanged; keep the two in step when
        ' changing how the radical or participle is built.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "ert"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
