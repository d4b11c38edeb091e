' Builds and shows conjugation tables for a verb whose stem is its infinitive minus the last six
' characters, with fixed endings such as çois or cevons added to that stem. A verb reaches the
' form from the Verbes list or, on activation, from ModuleTroisiemeGroupe.Aconjuguer. Both paths
' fill infinitif, radical, participe and premiereL, which the tense handlers then read. Simple
' tenses write one line per person into Conjugaison and colour each ending red by finding it just
' before each line break. Compound tenses pair a form of avoir with participe and colour that
' auxiliary blue.
Imports System.Windows.Forms

Public Class TroisiemeRecevoir
    ''' <summary>
    ''' First character of the infinitive, set along with the stem. The tense handlers compare it
    ''' with the lowercase vowels and é to decide whether the first person uses the elided j'.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of ModuleTroisiemeGroupe.Aconjuguer last copied into the form. Activated compares
    ''' against it so the form is reset only when that value changes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons, and index 6 is the elided first person used in place
    ''' of index 0. The tabs pad the pronouns so the stems line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    ''' <summary>
    ''' Shows the present. Every ending is padded with spaces to seven characters, which the red
    ''' highlighting below relies on.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        'Conjugaison présent
        Dim Ind() As String = {"çois   ", "çois   ", "çoit   ", "cevons ", "cevez  ", "çoivent"}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            ' Only the first row can be elided. When the verb begins with a, e, i, o, u or é, that
            ' row uses pronom(6) instead of pronom(0).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Lig = Lig & pronom(6) & vbTab & radical.Text & Ind(j) & vbNewLine
            Else
                Lig = Lig & pronom(j) & vbTab & radical.Text & Ind(j) & vbNewLine
            End If
        Next

        Conjugaison.Text = Lig

        Dim y As Integer = 1
        ' y starts at 1, so the first search begins at position 2. Each later search starts just
        ' past the previous break, and the loop ends when InStr returns 0 after the last line.
        Do Until y = 0
            y = InStr(y + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If y = 0 Then Exit Do
            ' InStr is 1-based, so a break at y puts the ending at zero-based positions y-8 to
            ' y-2, counting the line break as one character. For stem re, the first row is je, two
            ' tabs, a tab, re and çois padded: the ending fills positions 8 to 14, the break is at
            ' 1-based 16, and Select(8, 7) covers the ending.
            Conjugaison.Select(y - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    ''' <summary>
    ''' Same layout as the present, but the imperfect endings are padded to eight characters, so the
    ''' highlight starts nine positions back from each break.
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        'Conjugaison imparfait

        Dim Ind() As String = {"cevais  ", "cevais  ", "cevait  ", "cevions ", "ceviez  ", "cevaient"}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Lig = Lig & pronom(6) & vbTab & radical.Text & Ind(j) & vbNewLine
            Else
                Lig = Lig & pronom(j) & vbTab & radical.Text & Ind(j) & vbNewLine
            End If

        Next

        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Do Until y = 0
            y = InStr(y + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If y = 0 Then Exit Do
            Conjugaison.Select(y - 9, 8)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    ''' <summary>
    ''' Future tense, with endings padded to seven characters as in the present, hence the same
    ''' offsets.
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        'Conjugaison futur

        Dim Ind() As String = {"cevrai ", "cevras ", "cevra  ", "cevrons", "cevrez ", "cevront"}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Lig = Lig & pronom(6) & vbTab & radical.Text & Ind(j) & vbNewLine
            Else
                Lig = Lig & pronom(j) & vbTab & radical.Text & Ind(j) & vbNewLine
            End If

        Next

        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Do Until y = 0
            y = InStr(y + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If y = 0 Then Exit Do
            Conjugaison.Select(y - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    ''' <summary>
    ''' Three rows with no pronouns, each line being the stem plus a six-character ending. No
    ''' elision check is needed, and the highlight takes the six characters before each break.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        'Conjugaison impératif

        Dim Ind() As String = {"çois  ", "cevons", "cevez "}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 2
            Lig = Lig & radical.Text & Ind(j) & vbNewLine
        Next

        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Do Until y = 0
            y = InStr(y + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If y = 0 Then Exit Do
            Conjugaison.Select(y - 7, 6)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    ''' <summary>
    ''' Passé simple endings, including the circumflex forms, are six characters wide, so the
    ''' highlight uses y - 7 and 6.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'Conjugaison passé simple
        Dim Ind() As String = {"çus   ", "çus   ", "çut   ", "çûmes ", "çûtes ", "çurent"}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                Lig = Lig & pronom(6) & vbTab & radical.Text & Ind(j) & vbNewLine

            Else
                Lig = Lig & pronom(j) & vbTab & radical.Text & Ind(j) & vbNewLine

            End If


        Next

        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Do Until y = 0
            y = InStr(y + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If y = 0 Then Exit Do
            Conjugaison.Select(y - 7, 6)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    ''' <summary>
    ''' Each row is pronoun, a form of avoir and the participle, and the auxiliary is coloured blue
    ''' instead of the ending.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        'Conjugaison passé composé

        Dim aAvoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field and starts with j', because every auxiliary form here
        ' begins with a vowel. premiereL is therefore not consulted.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            Lig = Lig & pronom(j) & vbTab & aAvoir(j) & participe.Text & vbNewLine
        Next j
        Conjugaison.Text = Lig


        Dim y As Integer = 1
        Dim p As Integer
        For j = 0 To 5
            ' Each auxiliary form is searched for starting just after the previous match, so the
            ' six searches move down the text in row order. The trailing space is part of both the
            ' match and the coloured length p.
            y = InStr(y + 1, Conjugaison.Text, aAvoir(j), CompareMethod.Binary)
            p = aAvoir(j).Length
            ' InStr gives a 1-based position and Select takes a zero-based one, hence y - 1.
            Conjugaison.Select(y - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Same procedure as the passé composé, using the imperfect of avoir.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        'Conjugaison plus-que-parfait

        Dim aAvoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            Lig = Lig & pronom(j) & vbTab & aAvoir(j) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Dim p As Integer
        For j = 0 To 5
            y = InStr(y + 1, Conjugaison.Text, aAvoir(j), CompareMethod.Binary)
            p = aAvoir(j).Length
            Conjugaison.Select(y - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Uses the passé simple forms of avoir, with highlighting as in the passé composé.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        'Conjugaison passé antérieur
        Dim aAvoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim Lig As String
        Lig = ""
        For j = 0 To 5
            Lig = Lig & pronom(j) & vbTab & aAvoir(j) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Dim p As Integer
        For j = 0 To 5
            y = InStr(y + 1, Conjugaison.Text, aAvoir(j), CompareMethod.Binary)
            p = aAvoir(j).Length
            Conjugaison.Select(y - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Uses the future forms of avoir, otherwise identical to the other compound tenses.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        'Conjugaison futur antérieur
        Dim aAvoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim Lig As String = ""
        For j = 0 To 5
            Lig = Lig & pronom(j) & vbTab & aAvoir(j) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = Lig

        Dim y As Integer = 1
        Dim p As Integer
        For j = 0 To 5
            y = InStr(y + 1, Conjugaison.Text, aAvoir(j), CompareMethod.Binary)
            p = aAvoir(j).Length
            Conjugaison.Select(y - 1, p)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' Drops the last six characters of the infinitive to get the stem, so an eight-character
        ' infinitive leaves a two-character stem. An item shorter than six characters makes
        ' Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        ' The participle is the stem plus çu, and the compound tenses read it from this label.
        participe.Text = radical.Text & "çu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeRecevoir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeRecevoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This sets the verb from Aconjuguer when that value differs from the one last applied. It
        ' then derives the stem, the participle and the first letter the same way as a combo
        ' selection does.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before use, so a later activation with the same value leaves a
        ' verb picked in Verbes in place rather than overwriting it.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        participe.Text = radical.Text & "çu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
