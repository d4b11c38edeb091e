''' <summary>
''' Conjugates French verbs built like conduire into a rich text box and colors the part each tense
''' adds. Picking a verb in the Verbes list, or the form being activated with a new Aconjuguer
''' value, fills the infinitif, radical and participe labels and the premiereL field, and each tense
''' button then reads those labels. Simple tenses append a padded ending to the radical under each
''' pronoun and color the endings red. Compound tenses put an auxiliary before the participle and
''' color the auxiliaries blue. The tense buttons rely on one of those two handlers having filled
''' the labels first.
''' </summary>
Public Class TroisiemeConduire

    ''' <summary>
    ''' First letter of the infinitive, set together with the labels; a vowel or é makes the
    ''' first-person row of the simple tenses use the elided pronoun.
    ''' </summary>
    Private premiereL As String

    ''' <summary>
    ''' Pronoun column, padded with tabs so the conjugated forms line up; index 6 is the elided
    ''' first-person form used in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded with spaces to four characters so the coloring loop below can
        ' select a fixed width before each line break; for conduire, row 3 gives condui + sons =
        ' conduisons.
        Dim terminaison() As String = {"s   ", "s   ", "t   ", "sons", "sez ", "sent"}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            ' Elision applies only to the first row, so a verb starting with é would get j'
            ' instead of je while the other rows keep their usual pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            Else
                chaine = chaine & pronom(cpt) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            End If
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        ' InStr is 1-based, so the line feed sits at 0-based index Start - 1 and Select(Start - 5,
        ' 4) covers the four characters just before it, the padded ending. Searching from Start +
        ' 1 moves past the previous line feed, and the loop ends when InStr returns 0.
        While Start <> 0
            Start = InStr(Start + 1, Conjugaison.Text, vbLf)
            If Start = 0 Then Exit While
            Conjugaison.Select(Start - 5, 4)

            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are padded to six characters to match the Select(Start - 7, 6) below; conduire
        ' gives conduisais.
        Dim terminaison() As String = {"sais  ", "sais  ", "sait  ", "sions ", "siez  ", "saient"}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            Else
                chaine = chaine & pronom(cpt) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            End If
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        While Start <> 0
            Start = InStr(Start + 1, Conjugaison.Text, vbLf)
            If Start = 0 Then Exit While
            Conjugaison.Select(Start - 7, 6)

            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Padded to four like the present; the futur builds on the radical, not on the infinitive,
        ' so condui + rai gives conduirai.
        Dim terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            Else
                chaine = chaine & pronom(cpt) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            End If
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        While Start <> 0
            Start = InStr(Start + 1, Conjugaison.Text, vbLf)
            If Start = 0 Then Exit While
            Conjugaison.Select(Start - 5, 4)

            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has only the tu, nous and vous rows and no pronouns: conduis, conduisons,
        ' conduisez.
        Dim terminaison() As String = {"s   ", "sons", "sez "}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 2


            chaine = chaine & radical.Text & terminaison(cpt) & vbNewLine

        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        While Start <> 0
            Start = InStr(Start + 1, Conjugaison.Text, vbLf)
            If Start = 0 Then Exit While
            Conjugaison.Select(Start - 5, 4)

            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Six-character padding again, matching the selection width; conduire gives conduisis and
        ' conduisîmes.
        Dim terminaison() As String = {"sis   ", "sis   ", "sit   ", "sîmes ", "sîtes ", "sirent"}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                chaine = chaine & pronom(6) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            Else
                chaine = chaine & pronom(cpt) & vbTab & radical.Text & terminaison(cpt) & vbNewLine
            End If
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        While Start <> 0
            Start = InStr(Start + 1, Conjugaison.Text, vbLf)
            If Start = 0 Then Exit While
            Conjugaison.Select(Start - 7, 6)

            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Present of the auxiliary avoir, placed before the participle; each form keeps a trailing
        ' space that separates it from the participle and is included in the blue highlight.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local pronoun list uses j' for the first row because the first auxiliary form
        ' begins with a vowel.
        Dim personne() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            chaine = chaine & personne(cpt) & vbTab & terminaison(cpt) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        Dim taille As Integer
        ' Each auxiliary is searched from just after the previous match, so the matches are found
        ' in row order; Select(Start - 1, taille) turns the 1-based InStr result into a 0-based
        ' index.
        For z As Integer = 0 To 5
            Start = InStr(Start + 1, Conjugaison.Text, terminaison(z))
            taille = terminaison(z).Length
            Conjugaison.Select(Start - 1, taille)
            Conjugaison.SelectionColor = Color.Blue

        Next

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Imparfait of avoir for the plus-que-parfait, giving avais conduit.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim personne() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            chaine = chaine & personne(cpt) & vbTab & terminaison(cpt) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        Dim taille As Integer
        For z As Integer = 0 To 5
            Start = InStr(Start + 1, Conjugaison.Text, terminaison(z))
            taille = terminaison(z).Length
            Conjugaison.Select(Start - 1, taille)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir for the passé antérieur, giving eus conduit.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim personne() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            chaine = chaine & personne(cpt) & vbTab & terminaison(cpt) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        Dim taille As Integer
        For z As Integer = 0 To 5
            Start = InStr(Start + 1, Conjugaison.Text, terminaison(z))
            taille = terminaison(z).Length
            Conjugaison.Select(Start - 1, taille)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Futur of avoir for the futur antérieur, giving aurai conduit.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim personne() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim chaine As String = ""
        For cpt As Integer = 0 To 5

            chaine = chaine & personne(cpt) & vbTab & terminaison(cpt) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = chaine 'montrer ça sur le txtbox
        Dim Start As Integer = 1
        Dim taille As Integer
        For z As Integer = 0 To 5
            Start = InStr(Start + 1, Conjugaison.Text, terminaison(z))
            taille = terminaison(z).Length
            Conjugaison.Select(Start - 1, taille)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Example: selecting conduire gives radical condui (the last two letters dropped),
        ' participle conduit and premiereL c; the infinitive needs at least two characters for the
        ' Substring call.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)

        ' The participle is formed as radical plus t, and the compound tenses print it unchanged
        ' after the auxiliary.
        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Last value of Aconjuguer loaded into the labels by the Activated handler.
    ''' </summary>
    Private dernierAconjuguer As String

    Private Sub TroisiemeConduire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form gains focus, so the labels are reset from Aconjuguer
        ' only when it has changed, keeping any verb picked in the list.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; the two must stay in step so both
        ' ways of choosing a verb give the same labels and first letter.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)

        participe.Text = radical.Text & "t"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
