''' <summary>
''' A form that shows a French verb's conjugation in the rich text box Conjugaison. The infinitive
''' comes either from the Verbes list or, on activation, from ModuleTroisiemeGroupe.Aconjuguer. Both
''' paths set infinitif, radical (the infinitive minus its last three characters), participe
''' (radical plus "u") and premiereL (its first character). Each tense button builds one line per
''' person from tab-padded pronouns plus radical and a fixed ending, or, for compound tenses, an
''' auxiliary plus participe, and assigns the whole text at once. It then colours the endings red or
''' the auxiliaries blue by selecting ranges in that text, so colouring must follow the Text
''' assignment.
''' </summary>
Public Class TroisiemeVoir
    ''' <summary>
    ''' Pronoun labels padded with tabs so the forms line up. Indices 0 to 5 follow the person order
    ''' used by every loop, and index 6 is the elided "j'", used instead of index 0 when premiereL
    ''' is a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab,
          "tu " + vbTab + vbTab, "il, elle, on " _
         , "nous " + vbTab, "vous " + vbTab,
         "ils, elles " + vbTab, "j' " + vbTab + vbTab}
    ''' <summary>
    ''' The first character of the infinitive, set by both load paths and read only by the present,
    ''' imperfect, future and passé simple buttons to choose between "je" and "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the last module value loaded by the Activated handler. It starts as Nothing, so the
    ''' first activation loads the verb.
    ''' </summary>
    Dim dernierAconjuguer As String
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending here is padded with trailing spaces to five characters, because the red
        ' highlight loop uses Terminaisons(3).Length for every line. For "prévoir", radical "prév"
        ' plus "ois  " gives "prévois".
        Const premiere As String = "ois  "
        Const deuxieme As String = "ois  "
        Const troisieme As String = "oit  "
        Const quatrieme As String = "oyons"
        Const cinquieme As String = "oyez "
        Const sixieme As String = "oient"

        Dim Terminaisons(5) As String, Conjugue As String = ""
        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme
        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            ' The comparison is exact and lowercase only, so an uppercase vowel or any other
            ' letter keeps the full pronoun. Only the first person (i = 0) can switch to index 6.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugue = Conjugue + pronom(6) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            Else
                Conjugue = Conjugue + pronom(i) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            End If
        Next

        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        While j <> 0
            ' InStr is 1-based and starts just past the previous line break. It returns 0 after
            ' the last line, which ends the loop, so every line, each ending in vbNewLine, gets
            ' coloured.
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If (j = 0) Then Exit While
            ' This assumes each line ends in a single LF in the control's text. For "prévoir", the
            ' first line is "je " plus three tabs, "prév" and "ois  ", so the LF is at position
            ' 16, and Select(10, 5) covers exactly "ois  ".
            Conjugaison.Select(j - (Terminaisons(3).Length + 1), Terminaisons(3).Length)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' The imperfect endings are all padded to seven characters for the same highlight
        ' arithmetic.
        Const premiere As String = "oyais  "
        Const deuxieme As String = "oyais  "
        Const troisieme As String = "oyait  "
        Const quatrieme As String = "oyions "
        Const cinquieme As String = "oyiez  "
        Const sixieme As String = "oyaient"

        Dim Terminaisons(5) As String, Conjugue As String = ""
        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme
        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugue = Conjugue + pronom(6) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            Else
                Conjugue = Conjugue + pronom(i) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            End If
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If (j = 0) Then Exit While
            Conjugaison.Select(j - (Terminaisons(3).Length + 1), Terminaisons(3).Length)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' All six future endings are six characters long, so "voir" with radical "v" gives
        ' "verrai".
        Const premiere As String = "errai "
        Const deuxieme As String = "erras "
        Const troisieme As String = "erra  "
        Const quatrieme As String = "errons"
        Const cinquieme As String = "errez "
        Const sixieme As String = "erront"


        Dim Terminaisons(5) As String, Conjugue As String = ""

        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme
        Dim i As Integer
        ' The voir endings have the same six-character length as Terminaisons, so the highlight
        ' using Terminaisons(3).Length still fits when this set is used.
        Dim voir(5) As String
        voir(0) = "oirai "
        voir(1) = "oiras "
        voir(2) = "oira  "
        voir(3) = "oirons"
        voir(4) = "oirez "
        voir(5) = "oiront"
        For i = 0 To 5       'cette procédure marche...
            ' The exact match on "prévoir" is tested first, so that infinitive takes the voir
            ' endings for all six persons, with radical "prév" giving "prévoirai".
            If (infinitif.Text = "prévoir") Then
                Conjugue = Conjugue + pronom(i) + vbTab + radical.Text + voir(i) + vbNewLine
            ElseIf (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugue = Conjugue + pronom(6) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            Else
                Conjugue = Conjugue + pronom(i) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            End If
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If (j = 0) Then Exit While
            Conjugaison.Select(j - (Terminaisons(3).Length + 1), Terminaisons(3).Length)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has only three persons and no pronouns. Each ending is five characters,
        ' which the highlight loop relies on.
        Const premiere As String = "ois  "
        Const deuxieme As String = "oyons"
        Const troisieme As String = "oyez "

        Dim Terminaisons(2) As String, Conjugue As String = ""
        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Dim i As Integer
        For i = 0 To 2       'cette procédure marche...
            ' Each line is just radical, ending and a line break, so the LF follows the ending
            ' directly.
            Conjugue = Conjugue + radical.Text + Terminaisons(i) + vbNewLine
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If (j = 0) Then Exit While
            ' For "voir", the text starts "vois  " plus an LF at position 7, so Select(1, 5)
            ' covers "ois  ".
            Conjugaison.Select(j - (Terminaisons(1).Length + 1), Terminaisons(1).Length)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' The passé simple endings are padded to five characters, so "voir" gives "vis", "vîmes"
        ' and "virent".
        Const premiere As String = "is   "
        Const deuxieme As String = "is   "
        Const troisieme As String = "it   "
        Const quatrieme As String = "îmes "
        Const cinquieme As String = "îtes "
        Const sixieme As String = "irent"


        Dim Terminaisons(5) As String, Conjugue As String = ""
        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme

        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugue = Conjugue + pronom(6) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            Else
                Conjugue = Conjugue + pronom(i) + vbTab + radical.Text + Terminaisons(i) + vbNewLine
            End If
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If (j = 0) Then Exit While
            Conjugaison.Select(j - (Terminaisons(3).Length + 1), Terminaisons(3).Length)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' The auxiliary forms differ in length, so colouring below searches for each form's text
        ' instead of counting back from line ends. The trailing space separates each form from the
        ' participle.
        Const premiere As String = "ai "
        Const deuxieme As String = "as "
        Const troisieme As String = "a "
        Const quatrieme As String = "avons "
        Const cinquieme As String = "avez "
        Const sixieme As String = "ont "


        Dim nomT(5) As String, Terminaisons(5) As String, Conjugue As String = ""
        ' These labels are local and use "j'" unconditionally, since every auxiliary form in these
        ' tenses begins with a vowel.
        nomT(0) = "j' " + vbTab + vbTab
        nomT(1) = "tu " + vbTab + vbTab
        nomT(2) = "il, elle, on "
        nomT(3) = "nous " + vbTab
        nomT(4) = "vous " + vbTab
        nomT(5) = "ils, elles " + vbTab

        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme

        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            ' A line is a pronoun label, a tab, the auxiliary and the participle. For "voir", the
            ' first line is "j'" with three tabs, then "ai vu".
            Conjugue = Conjugue + nomT(i) + vbTab + Terminaisons(i) + participe.Text + vbNewLine
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        Dim y As Integer
        For i = 0 To 5
            ' Each search starts one character past the previous match's start, so the six
            ' auxiliaries are found in line order. InStr's 1-based result is turned into a 0-based
            ' start with j - 1.
            j = InStr(j + 1, Conjugaison.Text, Terminaisons(i))
            y = Terminaisons(i).Length
            ' The length of the blue selection is the auxiliary's own length, including its
            ' trailing space.
            Conjugaison.Select(j - 1, y)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' The plus-que-parfait uses the same layout and search-based colouring as the passé
        ' composé, with the imperfect of avoir as the auxiliary.
        Const premiere As String = "avais "
        Const deuxieme As String = "avais "
        Const troisieme As String = "avait "
        Const quatrieme As String = "avions "
        Const cinquieme As String = "aviez "
        Const sixieme As String = "avaient "

        Dim nomT(5) As String, Terminaisons(5) As String, Conjugue As String = ""
        nomT(0) = "j' " + vbTab + vbTab
        nomT(1) = "tu " + vbTab + vbTab
        nomT(2) = "il, elle, on "
        nomT(3) = "nous " + vbTab
        nomT(4) = "vous " + vbTab
        nomT(5) = "ils, elles " + vbTab

        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme

        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            Conjugue = Conjugue + nomT(i) + vbTab + Terminaisons(i) + participe.Text + vbNewLine
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        Dim y As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, Terminaisons(i))
            y = Terminaisons(i).Length
            Conjugaison.Select(j - 1, y)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click

        ' The passé antérieur uses the passé simple of avoir as the auxiliary, for example "eûmes
        ' vu", built and coloured the same way.
        Const premiere As String = "eus "
        Const deuxieme As String = "eus "
        Const troisieme As String = "eut "
        Const quatrieme As String = "eûmes "
        Const cinquieme As String = "eûtes "
        Const sixieme As String = "eurent "

        Dim nomT(5) As String, Terminaisons(5) As String, Conjugue As String = ""
        nomT(0) = "j' " + vbTab + vbTab
        nomT(1) = "tu " + vbTab + vbTab
        nomT(2) = "il, elle, on "
        nomT(3) = "nous " + vbTab
        nomT(4) = "vous " + vbTab
        nomT(5) = "ils, elles " + vbTab

        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme

        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            Conjugue = Conjugue + nomT(i) + vbTab + Terminaisons(i) + participe.Text + vbNewLine
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        Dim y As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, Terminaisons(i))
            y = Terminaisons(i).Length
            Conjugaison.Select(j - 1, y)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click

        ' The futur antérieur uses the future of avoir as the auxiliary, for example "aurons vu".
        Const premiere As String = "aurai "
        Const deuxieme As String = "auras "
        Const troisieme As String = "aura "
        Const quatrieme As String = "aurons "
        Const cinquieme As String = "aurez "
        Const sixieme As String = "auront "


        Dim nomT(5) As String, Terminaisons(5) As String, Conjugue As String = ""
        nomT(0) = "j' " + vbTab + vbTab
        nomT(1) = "tu " + vbTab + vbTab
        nomT(2) = "il, elle, on "
        nomT(3) = "nous " + vbTab
        nomT(4) = "vous " + vbTab
        nomT(5) = "ils, elles " + vbTab

        Terminaisons(0) = premiere
        Terminaisons(1) = deuxieme
        Terminaisons(2) = troisieme
        Terminaisons(3) = quatrieme
        Terminaisons(4) = cinquieme
        Terminaisons(5) = sixieme

        Dim i As Integer
        For i = 0 To 5       'cette procédure marche...
            Conjugue = Conjugue + nomT(i) + vbTab + Terminaisons(i) + participe.Text + vbNewLine
        Next
        Conjugaison.Text = Conjugue 'Mettre le conjugue dans Conjugaison
        Dim j As Integer = 1
        Dim y As Integer
        For i = 0 To 5
            ' Searching by text instead of by position keeps the colouring correct even though
            ' these auxiliaries range from four to seven characters.
            j = InStr(j + 1, Conjugaison.Text, Terminaisons(i))
            y = Terminaisons(i).Length
            Conjugaison.Select(j - 1, y)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The list item's text becomes the infinitive that every tense button reads through
        ' radical, participe and premiereL.
        infinitif.Text = Verbes.SelectedItem.ToString

        ' This drops the last three characters, so "prévoir" (7 characters) becomes "prév". An
        ' infinitive shorter than three characters gives a negative length, and Substring throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is formed by appending "u" to the radical, so "prévoir" gives "prévu",
        ' which is used by all four compound tenses.
        participe.Text = radical.Text + "u"
        ' The first letter of the infinitive is also the radical's first letter, which the vowel
        ' check relies on.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs every time the window is activated, but the verb is reloaded from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when that value has changed, so a verb picked in
    ''' Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeVoir_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Returning here leaves any verb picked in Verbes in place until the module value changes.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This uses the same derivation as the Verbes handler, so a change to how radical,
        ' participe or premiereL is built must be made in both places.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
