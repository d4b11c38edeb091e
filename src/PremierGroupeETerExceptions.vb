''' <summary>
''' Builds conjugation tables for a verb whose infinitive ends in four letters that are stripped off
''' and replaced by è/e endings, one table per tense button, and colours part of each line. A verb
''' is loaded either from ModulePremierGroupe.AconjuguerG1 when the form is activated or from a
''' choice in Verbes. Both paths set infinitif, radical, participe and the premiereL field, and the
''' tense handlers read only radical, participe and premiereL, so a verb must be loaded before a
''' button is clicked. Simple tenses add padded endings to the radical and colour a fixed-width span
''' before each line feed. Compound tenses put an avoir form before the participle and colour each
''' form found by searching.
''' </summary>
Public Class PremierGroupeETerExceptions
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded. It is compared against a,
    ''' e, i, o, u, é and h to choose the elided pronoun for the first person singular.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of ModulePremierGroupe.AconjuguerG1 at the last reload, the key the Activated handler
    ''' compares against.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Entries 0 to 5 run from je to ils, elles and are padded with tabs so the stems line up;
    ''' entry 6 is the elided j' that replaces entry 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    ''' <summary>
    ''' Writes six present-tense lines, each being pronoun, tab, radical and ending, then colours
    ''' every ending red. For acheter the radical is ach, so the first line is j' and tabs followed
    ''' by achète.
    ''' </summary>
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim terminaison(5) As String

        ' Endings are padded with spaces to exactly five characters, the width the highlighting
        ' loop selects; changing an ending's length means changing the Select arguments too.
        terminaison(0) = "ète  "
        terminaison(1) = "ètes "
        terminaison(2) = "ète  "
        terminaison(3) = "etons"
        terminaison(4) = "etez "
        terminaison(5) = "ètent"

        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            ' Only the first line (index 0) is elided. The letter test is case-sensitive, so an
            ' infinitive starting with a capital keeps je.
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0) Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                texte = texte & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        ' index is the 1-based position from InStr. Starting at 1 makes the first search begin at
        ' position 2, each later search resumes just past the previous line feed, and the loop
        ' ends when InStr returns 0.
        index = 1
        Do
            index = InStr(index + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If index = 0 Then
                Exit Do
            End If
            ' Select takes a 0-based start, so index - 1 is the line feed itself, and a start of
            ' index - 6 with length 5 covers the five characters just before it, which is the
            ' padded ending.
            Me.Conjugaison.Select(index - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim terminaison(5) As String

        ' Padded to seven characters to match Select(index - 8, 7) below; etaient already fills
        ' the width.
        terminaison(0) = "etais  "
        terminaison(1) = "etais  "
        terminaison(2) = "etait  "
        terminaison(3) = "etions "
        terminaison(4) = "etiez  "
        terminaison(5) = "etaient"


        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0) Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                texte = texte & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Do
            index = InStr(index + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If index = 0 Then
                Exit Do
            End If
            ' Seven characters ending just before the line feed, the same arithmetic as the
            ' present tense shifted by two.
            Conjugaison.Select(index - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim terminaison(5) As String

        ' Every future form keeps è, and all are padded to seven characters for the span selected
        ' below.
        terminaison(0) = "èterai "
        terminaison(1) = "èteras "
        terminaison(2) = "ètera  "
        terminaison(3) = "èterons"
        terminaison(4) = "èterez "
        terminaison(5) = "èteront"


        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0) Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                texte = texte & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Do
            index = InStr(index + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If index = 0 Then
                Exit Do
            End If
            Me.Conjugaison.Select(index - 8, 7)
            Me.Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative has three forms and no pronoun, so each line is just radical plus ending and
    ''' the loop stops at 3.
    ''' </summary>
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim terminaison(2) As String

        terminaison(0) = "ète  "
        terminaison(1) = "etons"
        terminaison(2) = "etez "

        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            texte = texte & radical.Text & terminaison(index) & vbCrLf
            index += 1
        Loop Until index = 3
        Conjugaison.Text = texte
        index = 1
        Do
            index = InStr(index + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If index = 0 Then
                Exit Do
            End If
            ' Same five-character span as the present tense, since these endings are also padded
            ' to five.
            Conjugaison.Select(index - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim terminaison(5) As String

        ' Padded to seven; only the third-person plural form takes è here, the others keep e.
        terminaison(0) = "etai   "
        terminaison(1) = "etas   "
        terminaison(2) = "eta    "
        terminaison(3) = "etâmes "
        terminaison(4) = "etâtes "
        terminaison(5) = "etèrent"

        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é" Or premiereL = "h") And index = 0) Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(index) & vbCrLf
            Else
                texte = texte & pronom(index) & vbTab & radical.Text & terminaison(index) & vbCrLf
            End If
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Do
            index = InStr(index + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If index = 0 Then
                Exit Do
            End If
            Conjugaison.Select(index - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Compound tense: each line is pronoun, avoir form and participle, and the avoir form is
    ''' coloured blue instead of an ending.
    ''' </summary>
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim terminaison(5) As String
        Dim pro(5) As String

        terminaison(0) = "ai "
        terminaison(1) = "as "
        terminaison(2) = "a "
        terminaison(3) = "avons "
        terminaison(4) = "avez "
        terminaison(5) = "ont "

        ' Always j' rather than je, because every avoir form used begins with a vowel, so
        ' premiereL is not consulted in compound tenses.
        pro(0) = "j' " & vbTab & vbTab
        pro(1) = "tu " & vbTab & vbTab
        pro(2) = "il, elle, on "
        pro(3) = "nous " & vbTab
        pro(4) = "vous " & vbTab
        pro(5) = "ils, elles " & vbTab

        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            texte = texte & pro(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Dim i As Integer
        For ind As Integer = 0 To 5
            ' Each search begins one past the previous match, so forms are found line by line in
            ' order rather than all at the first occurrence.
            index = InStr(index + 1, Conjugaison.Text, terminaison(ind), CompareMethod.Binary)
            i = terminaison(ind).Length
            ' InStr is 1-based and Select is 0-based, hence index - 1; the length includes the
            ' form's trailing space.
            Conjugaison.Select(index - 1, i)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim terminaison(5) As String
        Dim pro(5) As String

        ' avais appears twice. Because the search restarts just past the first match, the second
        ' search lands on the tu line instead of re-colouring the je line.
        terminaison(0) = "avais "
        terminaison(1) = "avais "
        terminaison(2) = "avait "
        terminaison(3) = "avions "
        terminaison(4) = "aviez "
        terminaison(5) = "avaient "

        pro(0) = "j' " & vbTab & vbTab
        pro(1) = "tu " & vbTab & vbTab
        pro(2) = "il, elle, on "
        pro(3) = "nous " & vbTab
        pro(4) = "vous " & vbTab
        pro(5) = "ils, elles " & vbTab
        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            texte = texte & pro(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Dim leng As Integer
        For ind = 0 To 5
            ' The same resumed search as in PasseCompose_Click; avait is then found on the third
            ' line after the second avais.
            index = InStr(index + 1, Conjugaison.Text, terminaison(ind), CompareMethod.Binary)
            leng = terminaison(ind).Length
            Conjugaison.Select(index - 1, leng)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim terminaison(5) As String
        Dim pro(5) As String

        ' eus is shared by je and tu; the resumed search below colours each occurrence once.
        terminaison(0) = "eus "
        terminaison(1) = "eus "
        terminaison(2) = "eut "
        terminaison(3) = "eûmes "
        terminaison(4) = "eûtes "
        terminaison(5) = "eurent "

        pro(0) = "j' " & vbTab & vbTab
        pro(1) = "tu " & vbTab & vbTab
        pro(2) = "il, elle, on "
        pro(3) = "nous " & vbTab
        pro(4) = "vous " & vbTab
        pro(5) = "ils, elles " & vbTab
        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            texte = texte & pro(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Dim leng As Integer
        For ind = 0 To 5
            ' The search for eut starts after the second eus, so it cannot match earlier text.
            index = InStr(index + 1, Conjugaison.Text, terminaison(ind), CompareMethod.Binary)
            leng = terminaison(ind).Length
            Conjugaison.Select(index - 1, leng)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim terminaison(5) As String
        Dim pro(5) As String

        ' Future forms of avoir, each ending in a space that is included in the coloured length.
        terminaison(0) = "aurai "
        terminaison(1) = "auras "
        terminaison(2) = "aura "
        terminaison(3) = "aurons "
        terminaison(4) = "aurez "
        terminaison(5) = "auront "

        pro(0) = "j' " & vbTab & vbTab
        pro(1) = "tu " & vbTab & vbTab
        pro(2) = "il, elle, on "
        pro(3) = "nous " & vbTab
        pro(4) = "vous " & vbTab
        pro(5) = "ils, elles " & vbTab
        Dim texte As String = ""
        Dim index As Integer = 0
        Do
            texte = texte & pro(index) & vbTab & terminaison(index) & participe.Text & vbCrLf
            index += 1
        Loop Until index = 6
        Conjugaison.Text = texte
        index = 1
        Dim leng As Integer
        For ind = 0 To 5
            ' Same search-and-colour loop as the other compound tenses.
            index = InStr(index + 1, Conjugaison.Text, terminaison(ind), CompareMethod.Binary)
            leng = terminaison(ind).Length
            Conjugaison.Select(index - 1, leng)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Only spaces are trimmed from the list entry. The radical is the infinitive minus its
        ' last four characters: acheter (length 7) gives Substring(0, 3) = ach and participe
        ' acheté. An infinitive shorter than four characters makes Substring throw.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "eté"
        ' Stored for the pronoun choice made in the simple-tense handlers.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation, not only the first. It reloads the verb from AconjuguerG1
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeETerExceptions_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If ModulePremierGroupe.AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModulePremierGroupe.AconjuguerG1
        infinitif.Text = ModulePremierGroupe.AconjuguerG1
        ' Same derivation as the Verbes handler, except the module value is used without trimming.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "eté"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
