''' <summary>
''' Builds conjugation tables for one verb and shows them in the Conjugaison box, one line per
''' person. Either a pick in Verbes or a new Aconjuguer value on Activated sets the infinitive, then
''' derives the stem in radical, the participle in participe and the first letter in premiereL.
''' Every tense handler reads that shared state, so a verb must be set before a tense button gives
''' useful output. Simple tenses join pronoun, stem and ending and colour the ending red; compound
''' tenses join pronoun, auxiliary and participle and colour the auxiliary blue.
''' </summary>
Public Class TroisiemeConclure

    Dim premiereL As String ' pour les verbes qui commencent par une voyelle
    Dim dernierAconjuguer As String ' dernier verbe par défaut appliqué dans Activated
    ''' <summary>
    ''' Pronouns are padded with tabs so the verbs line up in a column. The seventh entry, the
    ''' elided "j'", replaces entry 0 for verbs whose first letter is a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded with spaces to four characters, so the colouring loop below can
        ' use one fixed width and offset for all lines.
        Dim terminaisons As String() = {"us  ", "us  ", "ut  ", "uons", "uez ", "uent"}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Ligne = ""
        For k = 0 To 5
            ' Only the first person singular elides the pronoun. The check uses just the letters
            ' written here, so another accented initial keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                Ligne = Ligne & pronom(6) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            Else
                Ligne = Ligne & pronom(k) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            End If
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        ' Starting at 1 and searching from position + 1 visits the line breaks in order. The
        ' trailing vbCrLf after the sixth line means all six endings get coloured, and the loop
        ' stops when InStr returns 0.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            ' With a padded ending of width w, the start is position - (w + 1) and the length is
            ' w. Here w = 4, so "uons" and its padding turn red, and so do the spaces after the
            ' shorter endings.
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Padded to six characters, the width of "uaient", so the colouring below uses position -
        ' 7 and length 6.
        Dim terminaisons As String() = {"uais  ", "uais  ", "uait  ", "uions ", "uiez  ", "uaient"}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Ligne = ""
        For k = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                Ligne = Ligne & pronom(6) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            Else
                Ligne = Ligne & pronom(k) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            End If
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Padded to five characters, the width of "urons" and "uront", which matches
        ' Select(position - 6, 5) below.
        Dim terminaisons As String() = {"urai ", "uras ", "ura  ", "urons", "urez ", "uront"}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Ligne = ""
        For k = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                Ligne = Ligne & pronom(6) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            Else
                Ligne = Ligne & pronom(k) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            End If
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            ' The offset and length must change together with the padded width above; a mismatch
            ' colours part of the stem or the line break.
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim terminaisons As String() = {"us  ", "uons", "uez "}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Ligne = ""
        ' The imperative has only three persons and no pronouns, so each line is just stem plus
        ' ending. The elision check is not needed here.
        For k = 0 To 2
            Ligne = Ligne & radical.Text & terminaisons(k) & vbCrLf
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Padded to five characters for "ûmes ", "ûtes " and "urent"; the colouring uses position
        ' - 6 and length 5.
        Dim terminaisons As String() = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}

        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Dim d As String
        d = radical.Text.Substring(0, Microsoft.VisualBasic.Len(radical.Text) - 1)

        Ligne = ""
        For k = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And k = 0 Then
                Ligne = Ligne & pronom(6) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            Else
                Ligne = Ligne & pronom(k) & vbTab & radical.Text & terminaisons(k) & vbCrLf
            End If
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Each auxiliary form keeps a trailing space so the participle follows it directly. The
        ' forms differ in length, so the colouring below searches for each one instead of
        ' measuring back from line breaks.
        Dim terminaisons As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first pronoun is always the elided "j'" because every auxiliary form in these
        ' compound tenses begins with a vowel.
        Dim pronomT As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Dim verblenght As Integer

        Ligne = ""
        For k = 0 To 5
            ' With "conclure" chosen, the first line is "j'", two tabs, a tab, "ai " and "conclu".
            Ligne = Ligne & pronomT(k) & vbTab & terminaisons(k) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        For k = 0 To 5
            ' Each search starts just past the previous match, so repeated auxiliaries such as
            ' "avais " on the first two lines are found on their own lines. InStr is 1-based,
            ' hence position - 1 in Select.
            position = InStr(position + 1, Conjugaison.Text, terminaisons(k))
            verblenght = terminaisons(k).Length
            ' Select is 0-based and InStr is 1-based, hence position - 1. The width includes the
            ' trailing space of the auxiliary.
            Conjugaison.Select(position - 1, verblenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' The same pattern as the passé composé, with imperfect forms of the auxiliary; the first
        ' two lines hold the same form.
        Dim terminaisons As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomT As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Dim verblenght As Integer

        Ligne = ""
        For k = 0 To 5
            Ligne = Ligne & pronomT(k) & vbTab & terminaisons(k) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        For k = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaisons(k))
            verblenght = terminaisons(k).Length
            Conjugaison.Select(position - 1, verblenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' The same pattern with passé simple forms of the auxiliary; "eus " appears twice, so the
        ' search relies on starting past the previous match.
        Dim terminaisons As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomT As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Dim verblenght As Integer

        Ligne = ""
        For k = 0 To 5
            Ligne = Ligne & pronomT(k) & vbTab & terminaisons(k) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        For k = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaisons(k))
            verblenght = terminaisons(k).Length
            Conjugaison.Select(position - 1, verblenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' The same pattern with future forms of the auxiliary; the participle is still taken from
        ' participe.
        Dim terminaisons As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomT As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim k As Integer 'parcourt pour faire les conditions
        Dim Ligne As String
        Dim position As Integer
        Dim verblenght As Integer

        Ligne = ""
        For k = 0 To 5
            Ligne = Ligne & pronomT(k) & vbTab & terminaisons(k) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Ligne 'on ajoute la conjugaison
        position = 1
        For k = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, terminaisons(k))
            verblenght = terminaisons(k).Length
            Conjugaison.Select(position - 1, verblenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' SelectedItem must be set when this runs; an infinitive shorter than three characters
        ' makes the Substring call below throw.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem is the infinitive minus its last three letters. For example, "conclure" gives
        ' "concl", so the present tense builds "je conclus".
        radical.Text = infinitif.Text.Substring(0, Microsoft.VisualBasic.Len(infinitif.Text) - 3)
        ' The participle is the stem plus "u", so "concl" gives "conclu", which every compound
        ' tense reads.
        participe.Text = radical.Text + "u"
        ' The first letter is kept for the elision check in the simple tenses.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus; the verb is reset to Aconjuguer only when
    ''' Aconjuguer has changed since it was last applied, so a choice made in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeConclure_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the fields are rebuilt, so a later Activated with the same value leaves
        ' the user's choice in Verbes alone.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' This repeats the derivation in Verbes_SelectedIndexChanged; both must change together or
        ' the two paths give different stems.
        radical.Text = infinitif.Text.Substring(0, Microsoft.VisualBasic.Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
