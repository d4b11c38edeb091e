''' <summary>
''' Shows conjugation tables in the Conjugaison text box for one verb, with one click handler per
''' tense. Picking an entry in Verbes, or activating the form after Aconjuguer has changed, sets the
''' infinitive, the stem, the participle (stem plus "us") and the first letter in premiereL. The
''' simple-tense handlers join each pronoun, the stem and a fixed-width ending into lines, then
''' colour the endings red. The compound-tense handlers join a pronoun, an auxiliary form and the
''' participle, then colour the auxiliaries blue. Every handler reads the stem or participle labels,
''' so a verb must be chosen first.
''' </summary>
Public Class TroisiemeAbsoudre
    ''' <summary>
    ''' First character of the infinitive. It is compared case-sensitively with a, e, i, o, u and é,
    ''' so a capitalised vowel does not turn "je" into "j'".
    ''' </summary>
    Dim premiereL As String

    ''' <summary>
    ''' Value of Aconjuguer when the labels were last reset from it.
    ''' </summary>
    Dim dernierAconjuguer As String

    ''' <summary>
    ''' Pronoun column padded with tabs so the stems line up. Index 6 is the elided "j'" that
    ''' replaces index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim conjugue As String
        ' Every ending is padded to exactly 5 characters so the red highlight below can use a
        ' fixed length. For example, "abso" plus "lvons" gives "absolvons".
        Dim desinence() As String = {"us   ", "us   ", "ut   ", "lvons", "lvez ", "lvent"}
        Dim position As Integer

        conjugue = ""
        For i = 0 To 5
            ' Only the first person singular is elided. For example, a stem beginning with "a"
            ' gives "j'" plus the stem plus "us".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & vbTab & radical.Text & desinence(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & desinence(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = conjugue
        'les terminaisons en rouge
        Dim cherche As String
        cherche = vbLf
        position = 1
        ' InStr is 1-based, so position - 1 is the zero-based index of the line feed. The 5
        ' characters before it are the padded ending, which puts the selection at position - 6.
        ' The arithmetic treats the line feed as coming straight after the ending in
        ' Conjugaison.Text.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, cherche)
            ' Stops before Select is called with an offset taken from a zero result.
            If position = 0 Then Exit While ' bodge pour sortie de boucle quand position = 0
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim conjugue As String
        ' Endings are padded to 7 characters to match the longest, "lvaient". The highlight
        ' therefore selects 7 characters starting at position - 8.
        Dim desinence() As String = {"lvais  ", "lvais  ", "lvait  ", "lvions ", "lviez  ", "lvaient"}
        Dim position As Integer

        conjugue = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & vbTab & radical.Text & desinence(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & desinence(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = conjugue
        'les terminaisons en rouge
        Dim cherche As String
        cherche = vbLf
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, cherche)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim conjugue As String
        ' Endings are padded to 6 characters. For example, "abso" plus "udrai " gives "absoudrai
        ' ", and the selection below starts at position - 7.
        Dim desinence() As String = {"udrai ", "udras ", "udra  ", "udrons", "udrez ", "udront"}
        Dim position As Integer

        conjugue = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & vbTab & radical.Text & desinence(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & desinence(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = conjugue
        'les terminaisons en rouge
        Dim cherche As String
        cherche = vbLf
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, cherche)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim conjugue As String
        ' Only three persons exist in the imperative, so no pronoun column is added and the loop
        ' stops at 2.
        Dim desinence() As String = {"us   ", "lvons", "lvez "}
        Dim position As Integer

        conjugue = ""
        For i = 0 To 2
            conjugue = conjugue & radical.Text & desinence(i) & vbCrLf
        Next

        Conjugaison.Text = conjugue
        'les terminaisons en rouge
        Dim cherche As String
        cherche = vbLf
        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, cherche)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Replaces the whole text, so no colouring is applied.
        Conjugaison.Text = "N'existe pas pour ce verbe"

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim conjugue As String
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Always starts with "j'" because every auxiliary form used with this list begins with a
        ' vowel.
        Dim pro() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim position As Integer
        Dim taille As Integer

        'pour le passe compose
        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pro(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = conjugue

        Dim cherche As String
        position = 1
        ' Each search starts just after the previous hit, so the i-th auxiliary is looked for on
        ' or after the line of the one before it. Select takes a zero-based start, so it uses
        ' position - 1 and the full auxiliary length, trailing space included.
        For i = 0 To 5
            cherche = auxiliaire(i)
            position = InStr(position + 1, Conjugaison.Text, cherche)
            taille = auxiliaire(i).Length
            Conjugaison.Select(position - 1, taille)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim conjugue As String
        ' Same layout as the passé composé. Only the auxiliary forms differ, and they are coloured
        ' the same way.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pro() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim position As Integer
        Dim taille As Integer

        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pro(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = conjugue

        Dim cherche As String
        position = 1
        For i = 0 To 5
            cherche = auxiliaire(i)
            position = InStr(position + 1, Conjugaison.Text, cherche)
            taille = auxiliaire(i).Length
            Conjugaison.Select(position - 1, taille)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim conjugue As String
        ' Auxiliary forms for the passé antérieur. Their accented letters are single characters,
        ' so Length still matches what the highlight must cover.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pro() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim position As Integer
        Dim taille As Integer

        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pro(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = conjugue

        Dim cherche As String
        position = 1
        For i = 0 To 5
            cherche = auxiliaire(i)
            position = InStr(position + 1, Conjugaison.Text, cherche)
            taille = auxiliaire(i).Length
            Conjugaison.Select(position - 1, taille)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim conjugue As String
        ' Auxiliary forms for the futur antérieur. The text is built and coloured exactly as in
        ' the other compound tenses.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pro() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim position As Integer
        Dim taille As Integer

        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pro(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = conjugue

        Dim cherche As String
        position = 1
        For i = 0 To 5
            cherche = auxiliaire(i)
            position = InStr(position + 1, Conjugaison.Text, cherche)
            taille = auxiliaire(i).Length
            Conjugaison.Select(position - 1, taille)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString 'changer le verbe que l'on conjugue
        ' Drops the last four characters of the infinitive. For example, "absoudre" (8 characters)
        ' becomes "abso". An infinitive shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the stem plus "us", as in "absous". The compound tenses read it from
        ' this label.
        participe.Text = radical.Text & "us"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation, not only the first. It resets the labels from Aconjuguer
    ''' only when Aconjuguer has changed since the last reset.
    ''' </summary>
    Private Sub TroisiemeAbsoudre_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Repeats the derivation used when a verb is picked from the list. Both places must change
        ' together, or the stem will differ depending on how the verb was chosen.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "us"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
