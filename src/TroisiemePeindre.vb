''' <summary>
''' Builds conjugation tables for verbs whose infinitive loses its last four letters to give a stem,
''' such as peindre giving pei, and shows them in the Conjugaison box with part of each line
''' colored. Choosing a verb in Verbes, or activating the form with a changed Aconjuguer, fills
''' infinitif, radical, participe and premiereL. Each tense button then reads radical or participe
''' and writes six lines, or three for the imperative. The simple tenses add padded endings to the
''' stem and color them red. The compound tenses join an auxiliary form with the participle and
''' color the auxiliary blue.
''' </summary>
Public Class TroisiemePeindre
    ''' <summary>
    ''' First character of the loaded infinitive, set together with radical and participe; the
    ''' simple tenses compare it with the lowercase vowels a, e, i, o, u and é to choose the elided
    ''' pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Six pronouns in person order, plus the elided "j' " at index 6; the trailing tabs pad the
    ''' shorter pronouns so the stems line up in one column.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab,
    "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click

        ' Each ending is padded with spaces to five characters so the coloring loop below can
        ' select a fixed width on every line; for example pei plus ns gives peins and pei plus
        ' gnons gives peignons.
        Dim terminaison() As String = {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim nbre As Integer

        For compteur = 0 To 5
            ' Only the first person switches to pronom(6), so a verb starting with a vowel gets
            ' "j' " while the other five lines keep their own pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                conj = conj & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If

        Next
        Conjugaison.Text = conj

        'colorier les terminaisons
        nbre = 1
        ' InStr is one-based, so a line feed found at nbre sits at zero-based index nbre - 1, and
        ' Select(nbre - 6, 5) takes the five characters just before it. Each search starts one
        ' past the previous hit, and the loop stops when InStr returns 0 after the last line.
        While nbre <> 0
            nbre = InStr(nbre + 1, Conjugaison.Text, vbLf)
            If nbre = 0 Then Exit While
            Conjugaison.Select(nbre - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click


        ' Endings are padded to seven characters, the length of gnaient, which is why the loop
        ' below uses Select(nbre - 8, 7).
        Dim terminaison() As String = {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim nbre As Integer

        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                conj = conj & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If

        Next
        Conjugaison.Text = conj

        'colorier les terminaisons
        nbre = 1
        While nbre <> 0
            nbre = InStr(nbre + 1, Conjugaison.Text, vbLf)
            If nbre = 0 Then Exit While
            Conjugaison.Select(nbre - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click

        ' Endings are padded to six characters, the length of ndrons and ndront, to match
        ' Select(nbre - 7, 6) below; with pei they give peindrai through peindront.
        Dim terminaison() As String = {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim nbre As Integer

        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                conj = conj & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If

        Next
        Conjugaison.Text = conj

        'colorier les terminaisons
        nbre = 1
        While nbre <> 0
            nbre = InStr(nbre + 1, Conjugaison.Text, vbLf)
            If nbre = 0 Then Exit While
            Conjugaison.Select(nbre - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click

        ' The imperative has only the tu, nous and vous forms and no pronouns, so each line is
        ' just the stem plus an ending padded to five characters, as in the present.
        Dim terminaison() As String = {"ns   ", "gnons", "gnez "}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim nbre As Integer
        For compteur = 0 To 2
            conj = conj & radical.Text & terminaison(compteur) & vbCrLf
        Next
        Conjugaison.Text = conj

        'colorier les terminaisons
        nbre = 1
        While nbre <> 0
            nbre = InStr(nbre + 1, Conjugaison.Text, vbLf)
            If nbre = 0 Then Exit While
            Conjugaison.Select(nbre - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click

        ' Endings are padded to seven characters to match Select(nbre - 8, 7) below, and they are
        ' added to the full radical, so pei gives peignis.
        Dim terminaison() As String = {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim nbre As Integer
        Dim radsimple As String

        radsimple = radical.Text.Substring(0, Len(radical.Text) - 1)
        For compteur = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            Else
                conj = conj & pronom(compteur) & vbTab & radical.Text & terminaison(compteur) & vbCrLf
            End If

        Next
        Conjugaison.Text = conj

        'colorier les terminaisons
        nbre = 1
        While nbre <> 0
            nbre = InStr(nbre + 1, Conjugaison.Text, vbLf)
            If nbre = 0 Then Exit While
            Conjugaison.Select(nbre - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Forms of avoir, each ending with one space that separates it from the participle and is
        ' included in the blue selection.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every first-person line uses "j' " here because each auxiliary in these tenses begins
        ' with a vowel.
        Dim pronomp() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longt As Integer
        Dim nbre As Integer
        For compteur = 0 To 5
            conj = conj & pronomp(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        'colorier seulement aux mots au long des lignes
        nbre = 1
        ' Each auxiliary is searched for from just past the previous match, so the six searches
        ' walk down the lines in order. InStr is one-based, hence Select(nbre - 1, longt). On the
        ' first line "j' " plus three tabs is six characters, so "ai " is found at 7 and the
        ' selection is (6, 3).
        For compteur = 0 To 5
            nbre = InStr(nbre + 1, Conjugaison.Text, terminaison(compteur))
            longt = terminaison(compteur).Length
            Conjugaison.Select(nbre - 1, longt)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé handler; only the auxiliary column changes, here to the
        ' imperfect of avoir.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomp() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longt As Integer
        Dim nbre As Integer
        For compteur = 0 To 5
            conj = conj & pronomp(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        'colorier seulement aux mots au long des lignes
        nbre = 1
        For compteur = 0 To 5
            nbre = InStr(nbre + 1, Conjugaison.Text, terminaison(compteur))
            longt = terminaison(compteur).Length
            Conjugaison.Select(nbre - 1, longt)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout again, with the passé simple of avoir as the auxiliary.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomp() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longt As Integer
        Dim nbre As Integer
        For compteur = 0 To 5
            conj = conj & pronomp(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        'colorier seulement aux mots au long des lignes
        nbre = 1
        For compteur = 0 To 5
            nbre = InStr(nbre + 1, Conjugaison.Text, terminaison(compteur))
            longt = terminaison(compteur).Length
            Conjugaison.Select(nbre - 1, longt)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same layout again, with the future of avoir as the auxiliary.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomp() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longt As Integer
        Dim nbre As Integer
        For compteur = 0 To 5
            conj = conj & pronomp(compteur) & vbTab & terminaison(compteur) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conj
        'colorier seulement aux mots au long des lignes
        nbre = 1
        For compteur = 0 To 5
            nbre = InStr(nbre + 1, Conjugaison.Text, terminaison(compteur))
            longt = terminaison(compteur).Length
            Conjugaison.Select(nbre - 1, longt)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last four characters keeps the stem, so peindre (seven letters) gives pei
        ' and the participle becomes peint; the infinitive needs at least four characters for
        ' Substring to succeed.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Value of Aconjuguer last loaded into the form.
    ''' </summary>
    Private dernierAconjuguer As String

    ''' <summary>
    ''' This runs on every activation. It reloads Aconjuguer only when it has changed since the
    ''' last load, so a verb picked from Verbes is kept.
    ''' </summary>
    Private Sub TroisiemePeindre_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives the same three values as Verbes_SelectedIndexChanged; every tense handler reads
        ' them, so both places must stay in step.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
