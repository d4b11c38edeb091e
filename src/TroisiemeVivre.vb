''' <summary>
''' Builds a conjugation table for verbs whose stem is the infinitive minus its last four letters,
''' then colours part of each row in the Conjugaison RichTextBox. Verbes_SelectedIndexChanged and
''' TroisiemeVivre_Activated both set infinitif, radical, participe and premiereL. The tense buttons
''' read those values, so a verb has to be set before a tense button gives a useful table. Simple
''' tenses join pronoun, stem and a padded ending, then colour the ending red by counting back from
''' each line feed. Compound tenses join pronoun, a form of avoir and the participle, then colour
''' each auxiliary blue by searching for it in the text.
''' </summary>
Public Class TroisiemeVivre
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is chosen. The simple-tense handlers
    ''' compare it with a list of vowels to decide whether the first row uses the elided pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons, and index 6 is the elided first person used in place
    ''' of index 0. The tabs pad the short pronouns so that the stems line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    'tableau de déclaration des pronoms pour l'expression orale
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        ' All six endings are padded with spaces to the same length of five characters, so one
        ' fixed offset from the line feed colours exactly the ending on every row.
        Dim terminaisons(5) As String
        Dim texte As String
        terminaisons(0) = "is   "
        terminaisons(1) = "is   "
        terminaisons(2) = "it   "
        terminaisons(3) = "ivons"
        terminaisons(4) = "ivez "
        terminaisons(5) = "ivent"

        texte = ""
        Dim m As Integer = 0
        While m <= 5

            ' Only the first-person row (m = 0) can switch to the elided pronom(6), and it does so
            ' when premiereL is one of the six listed letters. The comparison is against lowercase
            ' letters.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            Else

                texte = texte & pronom(m) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            End If
            m = m + 1

        End While
        ' Assigning Text replaces the whole content and its colouring, so the red marks from an
        ' earlier tense do not carry over.
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        ' These offsets assume the RichTextBox gives back each line break as a single vbLf. For
        ' "je \t\t\tvis   ", InStr counts from 1 and finds the line feed at 13, so Select(7, 5)
        ' colours "is   ". Each search starts just after the previous line feed, and the loop
        ' stops when InStr returns 0.
        While (chaine <> 0)
            chaine = InStr(chaine + 1, Conjugaison.Text, vbLf)
            If chaine = 0 Then Exit While
            Conjugaison.Select(chaine - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim terminaisons(5) As String
        Dim texte As String
        ' The endings are seven characters long, counting the space padding, and that length
        ' matches the offsets in the highlight loop below.
        terminaisons(0) = "ivais  "
        terminaisons(1) = "ivais  "
        terminaisons(2) = "ivait  "
        terminaisons(3) = "ivions "
        terminaisons(4) = "iviez  "
        terminaisons(5) = "ivaient"

        texte = ""
        Dim m As Integer = 0
        While m <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            Else

                texte = texte & pronom(m) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            End If
            m = m + 1

        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        While (chaine <> 0)
            chaine = InStr(chaine + 1, Conjugaison.Text, vbLf)
            If chaine = 0 Then Exit While
            ' For "vivre" the first row is "je " plus three tabs, "v" and "ivais  ", which is 14
            ' characters. The line feed is at 15 (1-based), so Select(7, 7) colours "ivais  ".
            Conjugaison.Select(chaine - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim terminaisons(5) As String
        Dim texte As String
        ' The endings are padded to six characters, which is why this handler uses Select(chaine -
        ' 7, 6).
        terminaisons(0) = "ivrai "
        terminaisons(1) = "ivras "
        terminaisons(2) = "ivra  "
        terminaisons(3) = "ivrons"
        terminaisons(4) = "ivrez "
        terminaisons(5) = "ivront"

        texte = ""
        Dim m As Integer = 0
        While m <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            Else

                texte = texte & pronom(m) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            End If
            m = m + 1

        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        While (chaine <> 0)
            chaine = InStr(chaine + 1, Conjugaison.Text, vbLf)
            If chaine = 0 Then Exit While
            Conjugaison.Select(chaine - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' There are three rows with no pronoun at all, so premiereL is never checked in this
        ' handler.
        Dim terminaisons(2) As String
        Dim texte As String
        terminaisons(0) = "is   "
        terminaisons(1) = "ivons"
        terminaisons(2) = "ivez "


        texte = ""
        Dim m As Integer = 0
        While m <= 2
            ' Each row is only the stem and the ending. The fixed offset below still works because
            ' every ending is five characters long.
            texte = texte & radical.Text & terminaisons(m) & vbNewLine
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        While (chaine <> 0)
            chaine = InStr(chaine + 1, Conjugaison.Text, vbLf)
            If chaine = 0 Then Exit While
            ' For "vivre" the first row is "vis   " and its line feed is at 7, so Select(1, 5)
            ' colours "is   " and leaves the stem uncoloured.
            Conjugaison.Select(chaine - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        Dim terminaisons(5) As String
        Dim texte As String
        ' These endings begin with "éc" and are padded to seven characters. For "vivre" the stem
        ' "v" gives "vécus" on the first row.
        terminaisons(0) = "écus   "
        terminaisons(1) = "écus   "
        terminaisons(2) = "écut   "
        terminaisons(3) = "écûmes "
        terminaisons(4) = "écûtes "
        terminaisons(5) = "écurent"

        texte = ""
        Dim m As Integer = 0
        While m <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            Else

                texte = texte & pronom(m) & vbTab & radical.Text & terminaisons(m) & vbNewLine
            End If
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        While (chaine <> 0)
            chaine = InStr(chaine + 1, Conjugaison.Text, vbLf)
            If chaine = 0 Then Exit While
            ' This uses the same offsets as the imparfait handler because the endings here are
            ' also seven characters long.
            Conjugaison.Select(chaine - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaires(5) As String
        Dim texte As String
        Dim pronoms(5) As String
        Dim longueur As Integer
        auxiliaires(0) = "ai "
        auxiliaires(1) = "as "
        auxiliaires(2) = "a "
        auxiliaires(3) = "avons "
        auxiliaires(4) = "avez "
        auxiliaires(5) = "ont "

        ' Row 0 here is always the elided form and does not depend on premiereL, because every
        ' auxiliary in the compound-tense handlers begins with a vowel.
        pronoms(0) = "j' " & vbTab & vbTab  'To write a Unicode character in a VB.NET
        pronoms(1) = "tu " & vbTab & vbTab
        pronoms(2) = "il, elle, on "
        pronoms(3) = "nous " & vbTab
        pronoms(4) = "vous " & vbTab
        pronoms(5) = "ils, elles " & vbTab

        texte = ""
        Dim m As Integer = 0
        While m <= 5
            ' The padded auxiliary is followed directly by participe, which was built when the
            ' verb was chosen, so these tables do not use radical.
            texte = texte & pronoms(m) & vbTab & auxiliaires(m) & participe.Text & vbNewLine
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        Dim auxiliaire As Integer = 0
        While (auxiliaire <= 5)
            ' Each search starts one character after the previous match, so each auxiliary is
            ' found on its own row. For example, in the plus-que-parfait "avais " is found at 7 on
            ' row 0, and the next search starts at 8, so the second "avais " is found on row 1.
            chaine = InStr(chaine + 1, Conjugaison.Text, auxiliaires(auxiliaire))
            longueur = auxiliaires(auxiliaire).Length
            ' InStr returns a 1-based position while Select takes a 0-based start, hence the minus
            ' one. The length includes the trailing space, so that space is coloured blue too.
            Conjugaison.Select(chaine - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            auxiliaire = auxiliaire + 1
        End While
    End Sub
    'AUXILIAIRE =  avoir
    'PARTICIPE PASSE
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxiliaires(5) As String
        Dim texte As String
        Dim pronoms(5) As String
        Dim longueur As Integer
        ' Rows 0 and 1 use the same form. The highlight loop still colours both because each
        ' search resumes after the previous match.
        auxiliaires(0) = "avais "
        auxiliaires(1) = "avais "
        auxiliaires(2) = "avait "
        auxiliaires(3) = "avions "
        auxiliaires(4) = "aviez "
        auxiliaires(5) = "avaient "

        pronoms(0) = "j' " & vbTab & vbTab  'To write a Unicode character in a VB.NET
        pronoms(1) = "tu " & vbTab & vbTab
        pronoms(2) = "il, elle, on "
        pronoms(3) = "nous " & vbTab
        pronoms(4) = "vous " & vbTab
        pronoms(5) = "ils, elles " & vbTab

        texte = ""
        Dim m As Integer = 0
        While m <= 5
            texte = texte & pronoms(m) & vbTab & auxiliaires(m) & participe.Text & vbNewLine
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        Dim auxiliaire As Integer = 0
        While (auxiliaire <= 5)
            chaine = InStr(chaine + 1, Conjugaison.Text, auxiliaires(auxiliaire))
            longueur = auxiliaires(auxiliaire).Length
            Conjugaison.Select(chaine - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            auxiliaire = auxiliaire + 1
        End While
    End Sub
    'AUXILIAIRE = avoir
    'PARTICIPE PASSE
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PasseAnterieur.Click
        Dim auxiliaires(5) As String
        Dim texte As String
        Dim pronoms(5) As String
        Dim longueur As Integer
        ' These forms use the circumflexed û, and each is found by the same forward search used in
        ' the other compound tenses.
        auxiliaires(0) = "eus "
        auxiliaires(1) = "eus "
        auxiliaires(2) = "eut "
        auxiliaires(3) = "eûmes "
        auxiliaires(4) = "eûtes "
        auxiliaires(5) = "eurent "

        pronoms(0) = "j' " & vbTab & vbTab  'To write a Unicode character in a VB.NET
        pronoms(1) = "tu " & vbTab & vbTab
        pronoms(2) = "il, elle, on "
        pronoms(3) = "nous " & vbTab
        pronoms(4) = "vous " & vbTab
        pronoms(5) = "ils, elles " & vbTab

        texte = ""
        Dim m As Integer = 0
        While m <= 5
            texte = texte & pronoms(m) & vbTab & auxiliaires(m) & participe.Text & vbNewLine
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        Dim auxiliaire As Integer = 0
        While (auxiliaire <= 5)
            chaine = InStr(chaine + 1, Conjugaison.Text, auxiliaires(auxiliaire))
            longueur = auxiliaires(auxiliaire).Length
            Conjugaison.Select(chaine - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            auxiliaire = auxiliaire + 1
        End While
    End Sub
    'AUXILIAIRE =  avoir
    'PARTICIPE PASSE
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FuturAnterieur.Click
        Dim auxiliaires(5) As String
        Dim texte As String
        Dim pronoms(5) As String
        Dim longueur As Integer
        ' The trailing space in each form keeps the search from matching "aura" inside "aurai",
        ' "auras", "aurons", "aurez" or "auront".
        auxiliaires(0) = "aurai "
        auxiliaires(1) = "auras "
        auxiliaires(2) = "aura "
        auxiliaires(3) = "aurons "
        auxiliaires(4) = "aurez "
        auxiliaires(5) = "auront "

        pronoms(0) = "j' " & vbTab & vbTab  'To write a Unicode character in a VB.NET
        pronoms(1) = "tu " & vbTab & vbTab
        pronoms(2) = "il, elle, on "
        pronoms(3) = "nous " & vbTab
        pronoms(4) = "vous " & vbTab
        pronoms(5) = "ils, elles " & vbTab

        texte = ""
        Dim m As Integer = 0
        While m <= 5
            texte = texte & pronoms(m) & vbTab & auxiliaires(m) & participe.Text & vbNewLine
            m = m + 1
        End While
        Conjugaison.Text = texte
        Dim chaine As Integer = 1
        Dim auxiliaire As Integer = 0
        While (auxiliaire <= 5)
            chaine = InStr(chaine + 1, Conjugaison.Text, auxiliaires(auxiliaire))
            longueur = auxiliaires(auxiliaire).Length
            Conjugaison.Select(chaine - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            auxiliaire = auxiliaire + 1
        End While
    End Sub
    'AUXILIAIRE =  avoir
    'PARTICIPE PASSE

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString() ' infinitif prend la valeur de la boite liste
        ' The stem is the infinitive minus its last four characters, so "vivre" gives "v". An
        ' infinitive shorter than four characters makes Substring throw
        ' ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the stem followed by "écu", so "v" becomes "vécu".
        participe.Text = radical.Text & "écu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Holds the last Aconjuguer value applied to the form. It starts as Nothing, so the first
    ''' activation that carries a verb applies it.
    ''' </summary>
    Private dernierAconjuguer As String

    Private Sub TroisiemeVivre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated runs every time the form gets focus back. The verb is set from Aconjuguer
        ' only when Aconjuguer has changed, so a choice made in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' The stem, participle and premiereL are derived exactly as in
        ' Verbes_SelectedIndexChanged, and the two handlers must stay in step for the tense
        ' buttons to agree.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "écu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
