''' <summary>
''' Shows the conjugation of an infinitive ending in three letters that are dropped to form a stem
''' (such as "traire" giving "tra" and participle "trait") in a rich text box, one button per tense.
''' The infinitive, stem and participle labels are filled either from Aconjuguer when the form is
''' activated or from the Verbes list, and both paths also set premiereL. The simple tenses join
''' pronoun, stem and ending and colour each ending red. The compound tenses join pronoun, a form of
''' avoir and the participle label and colour the avoir form blue.
''' </summary>
Public Class TroisiemeTraire
    ''' <summary>
    ''' First character of the infinitive, compared against lowercase vowels and é to choose the
    ''' elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded by the Activated handler, so a later activation with the same
    ''' value leaves the labels alone.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tab padding keeps the verb forms in one column. Index 6 is the elided first person, used
    ''' only in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded to four characters so one fixed Select length fits every line.
        Dim presind = {"is  ", "is  ", "it  ", "yons", "yez ", "ient"}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            ' Only the first person (i = 0) elides, and only when the infinitive starts with a
            ' vowel or é.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texteaafficher = texteaafficher & pronom(6) & vbTab & radical.Text & presind(i) & vbCrLf

            Else
                texteaafficher = texteaafficher & pronom(i) & vbTab & radical.Text & presind(i) & vbCrLf
            End If
        Next
        ' The text is read back from the box, where each vbCrLf is stored as a single line feed,
        ' so the ending sits just before that line feed.
        Conjugaison.Text = texteaafficher
        Dim k As Integer
        k = 1
        ' With "traire" the first line is "je " plus three tabs, "tra" and "is  ", so the line
        ' feed is at 1-based position 14. Select(9, 4) then covers the 0-based characters 9 to 12,
        ' which are "is  ".
        Do While k <> 0
            k = InStr(k + 1, Conjugaison.Text, vbLf)
            If k = 0 Then Exit Do
            Conjugaison.Select(k - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub


    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to six characters, matching the Select(k - 7, 6) below.
        Dim imparfaitind = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texteaafficher = texteaafficher & pronom(6) & vbTab & radical.Text & imparfaitind(i) & vbCrLf
            Else
                texteaafficher = texteaafficher & pronom(i) & vbTab & radical.Text & imparfaitind(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer
        k = 1
        Do While k <> 0
            k = InStr(k + 1, Conjugaison.Text, vbLf)
            If k = 0 Then Exit Do
            Conjugaison.Select(k - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Padded to five characters, matching the Select(k - 6, 5) below.
        Dim futurind = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texteaafficher = texteaafficher & pronom(6) & vbTab & radical.Text & futurind(i) & vbCrLf
            Else
                texteaafficher = texteaafficher & pronom(i) & vbTab & radical.Text & futurind(i) & vbCrLf
            End If

        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer
        k = 1
        Do While k <> 0
            k = InStr(k + 1, Conjugaison.Text, vbLf)
            If k = 0 Then Exit Do
            Conjugaison.Select(k - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative lists only three persons and writes no pronoun, so each line is just the
        ' stem and the ending.
        Dim imperatifi() = {"is  ", "yons", "yez "}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 2
            texteaafficher = texteaafficher & radical.Text & imperatifi(i) & vbCrLf
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer
        k = 1
        Do While k <> 0
            k = InStr(k + 1, Conjugaison.Text, vbLf)
            If k = 0 Then Exit Do
            Conjugaison.Select(k - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' This verb group has no passé simple, so a fixed message replaces any table.
        Conjugaison.Text = "N'existe pas pour ce verbe"
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The trailing spaces separate the auxiliary from the participle and are included in the
        ' blue selection.
        Dim Verbeavoirpascompose = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every avoir form here starts with a vowel, so the first person always uses "j' ".
        Dim pronomavoir() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            texteaafficher = texteaafficher & pronomavoir(i) & vbTab & Verbeavoirpascompose(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer, u As Integer
        k = 1
        ' Each search starts just after the previous match, so the u-th form is looked for in the
        ' text after line u - 1. InStr is 1-based, hence k - 1 as the 0-based Select start.
        For u = 0 To 5
            k = InStr(k + 1, Conjugaison.Text, Verbeavoirpascompose(u))
            Dim [long] As Integer
            [long] = Verbeavoirpascompose(u).Length
            Conjugaison.Select(k - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with the imperfect of avoir as the auxiliary.
        Dim Verbeavoirpasplusq = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomavoirq() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            texteaafficher = texteaafficher & pronomavoirq(i) & vbTab & Verbeavoirpasplusq(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer, u As Integer
        k = 1
        For u = 0 To 5
            k = InStr(k + 1, Conjugaison.Text, Verbeavoirpasplusq(u))
            Dim [long] As Integer
            [long] = Verbeavoirpasplusq(u).Length
            Conjugaison.Select(k - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Auxiliary forms for the passé antérieur; their lengths differ, so each selection length
        ' is taken from the form itself.
        Dim Verbeavoirpasanterieur = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomavoiranterieur() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            texteaafficher = texteaafficher & pronomavoiranterieur(i) & vbTab & Verbeavoirpasanterieur(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer, u As Integer
        k = 1
        For u = 0 To 5
            k = InStr(k + 1, Conjugaison.Text, Verbeavoirpasanterieur(u))
            Dim [long] As Integer
            [long] = Verbeavoirpasanterieur(u).Length
            Conjugaison.Select(k - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future forms of avoir for the futur antérieur, highlighted with the same sequential
        ' search.
        Dim Verbeavoirfuturanterieur = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomavoirfuturanterieur() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer, texteaafficher As String
        texteaafficher = ""
        For i = 0 To 5
            texteaafficher = texteaafficher & pronomavoirfuturanterieur(i) & vbTab & Verbeavoirfuturanterieur(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texteaafficher
        Dim k As Integer, u As Integer
        k = 1
        For u = 0 To 5
            k = InStr(k + 1, Conjugaison.Text, Verbeavoirfuturanterieur(u))
            Dim [long] As Integer
            [long] = Verbeavoirfuturanterieur(u).Length
            Conjugaison.Select(k - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The infinitive must have at least three characters; otherwise Substring throws when the
        ' last three are stripped to form the stem.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is always the stem plus "it", which is shared by all four compound
        ' tenses.
        participe.Text = radical.Text & "it"
        ' A later click on a simple tense reads this to decide the first-person elision.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeTraire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated runs each time the form regains focus. It then resets all three labels and
        ' premiereL from Aconjuguer only when it has changed since the last load, so a verb picked
        ' in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before loading, so returning to the form with the same Aconjuguer keeps a verb
        ' chosen from Verbes.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in the Verbes handler, so both ways of choosing a verb leave the
        ' labels and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
