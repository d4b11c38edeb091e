''' <summary>
''' Conjugates verbs ending in "mouvoir" into the rich text box Conjugaison, one button per tense.
''' Choosing a verb in Verbes, or activating the form with a new Aconjuguer, fills infinitif,
''' radical, participe and premiereL. Every tense handler reads those values back, so a verb has to
''' be loaded before any button gives a meaningful result. Simple tenses join pronom, radical.Text
''' and a local ending array, then colour each ending red by a fixed offset back from each line
''' feed. Compound tenses join an auxiliary form with participe.Text, then colour each auxiliary
''' blue by searching for it in the text.
''' </summary>
Public Class TroisiemeMouvoir
    ''' <summary>
    ''' First character of the infinitive. When it is a vowel or "é", the first line uses the elided
    ''' pronom(6) instead of "je". Before any verb is loaded it is Nothing, so the vowel test fails
    ''' and "je" is used.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer at the last load, compared in TroisiemeMouvoir_Activated to skip
    ''' reloading.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 are the six persons and index 6 is the elided "j'". The tabs and the single
    ''' space line up the verb column after the vbTab that each handler appends.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on" & Space(1), "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is exactly six characters, for example "eus" plus three spaces or "ouvons"
        ' unpadded, because the highlight below selects a fixed six characters.
        Dim terminaison() As String = {"eus" & Space(3), "eus" & Space(3), "eut" & Space(3), "ouvons", "ouvez" & Space(1), "euvent"}
        Dim txt As String = ""
        Dim i As Integer = 0
        Do
            ' Elision applies only to the first person singular (i = 0). For example, "émouvoir"
            ' gives the line "j'" followed by "émeus".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab + radical.Text & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab + radical.Text & terminaison(i) & vbNewLine
            End If
            i = i + 1
        Loop Until i > 5
        ' Highlighting comes after this assignment because its offsets are measured in
        ' Conjugaison.Text as the control holds it.
        Conjugaison.Text = txt

        ' Each search starts one past the previous line feed, and InStr returns 0 after the last
        ' line, which ends the loop.
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' InStr is 1-based, so the line feed sits at index i - 1 and the six characters before
            ' it start at i - 7. This relies on each line ending in a single vbLf in
            ' Conjugaison.Text and on every ending being padded to exactly six characters.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Every ending is padded to eight characters, the length of "ouvaient", to match Select(i
        ' - 9, 8) below.
        Dim terminaison() As String = {"ouvais" & Space(2), "ouvais" & Space(2), "ouvait" & Space(2), "ouvions" & Space(1), "ouviez" & Space(2), "ouvaient"}
        Dim txt As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab + radical.Text & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab + radical.Text & terminaison(i) & vbNewLine
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = txt

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' The line feed sits at index i - 1, so its eight preceding characters begin at i - 9.
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub futur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Every ending is padded to seven characters, the length of "ouvrons" and "ouvront", to
        ' match Select(i - 8, 7).
        Dim terminaison() As String = {"ouvrai" & Space(1), "ouvras" & Space(1), "ouvra" & Space(2), "ouvrons", "ouvrez" & Space(1), "ouvront"}
        Dim txt As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab + radical.Text & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab + radical.Text & terminaison(i) & vbNewLine
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = txt

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons (tu, nous, vous) and no pronouns, so the elision
        ' test is absent. Its endings are still six characters wide for the highlight below.
        Dim terminaison() As String = {"eus" & Space(3), "ouvons", "ouvez" & Space(1)}
        Dim txt As String = ""
        Dim i As Integer = 0
        Do
            ' Lines start directly with the radical, so the fixed backward offset still lands on
            ' the six-character ending.
            txt = txt & radical.Text & terminaison(i) & vbNewLine
            i = i + 1
        Loop Until i > 2
        Conjugaison.Text = txt

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Every ending is padded to five characters, the length of "urent", to match Select(i - 6,
        ' 5).
        Dim terminaison() As String = {"us" & Space(3), "us" & Space(3), "ut" & Space(3), "ûmes" & Space(1), "ûtes" & Space(1), "urent"}
        Dim txt As String = ""
        Dim i As Integer = 0

        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                txt = txt & pronom(6) & vbTab + radical.Text & terminaison(i) & vbNewLine
            Else
                txt = txt & pronom(i) & vbTab + radical.Text & terminaison(i) & vbNewLine

            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = txt

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Each compound tense puts a form of avoir, with a trailing space, in front of
        ' participe.Text. This local pronom hides the field, and its first entry is always "j'"
        ' because every auxiliary form begins with a vowel.
        Dim terminaison() As String = {"ai" & Space(1), "as" & Space(1), "a" & Space(1), "avons" & Space(1), "avez" & Space(1), "ont" & Space(1)}
        Dim pronom() As String = {"j' " & vbTab + vbTab, "tu " & vbTab + vbTab, "il, elle, on" & Space(1), "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim txt As String = ""
        Dim i As Integer = 0
        Dim n As Integer
        Dim longueur As Integer

        Do
            txt = txt & pronom(i) & vbTab + terminaison(i) & participe.Text & vbNewLine
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = txt
        ' The auxiliaries are coloured by searching for each form in turn. n starts at 0 as an
        ' Integer default.
        i = 1
        Do
            ' The search restarts one past the start of the previous match, so the forms are found
            ' line by line in order.
            i = InStr(i + 1, Conjugaison.Text, terminaison(n))
            longueur = terminaison(n).Length
            ' InStr is 1-based while Select is 0-based, so the match begins at i - 1. Its length
            ' includes the trailing space.
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop Until n > 5

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' "avais " appears twice. Because each search starts after the previous match, the second
        ' search lands on the second line.
        Dim terminaison() As String = {"avais" & Space(1), "avais" & Space(1), "avait" & Space(1), "avions" & Space(1), "aviez" & Space(1), "avaient" & Space(1)}
        Dim pronom() As String = {"j' " & vbTab + vbTab, "tu " & vbTab + vbTab, "il, elle, on" & Space(1), "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim txt As String = ""
        Dim i As Integer = 0
        Dim n As Integer
        Dim longueur As Integer

        Do
            txt = txt & pronom(i) & vbTab + terminaison(i) & participe.Text & vbNewLine
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = txt
        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(n))
            longueur = terminaison(n).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop Until n > 5
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The repeated "eus " resolves to successive lines in the same way as the repeated forms
        ' of the pluperfect.
        Dim terminaison() As String = {"eus" & Space(1), "eus" & Space(1), "eut" & Space(1), "eûmes" & Space(1), "eûtes" & Space(1), "eurent" & Space(1)}
        Dim pronom() As String = {"j' " & vbTab + vbTab, "tu " & vbTab + vbTab, "il, elle, on" & Space(1), "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim txt As String = ""
        Dim i As Integer = 0
        Dim n As Integer
        Dim longueur As Integer

        Do
            txt = txt & pronom(i) & vbTab + terminaison(i) & participe.Text & vbNewLine
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = txt
        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(n))
            longueur = terminaison(n).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop Until n > 5
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The endings here are future forms of avoir, and the blue highlight finds them by search
        ' just like the other compound tenses.
        Dim terminaison() As String = {"aurai" & Space(1), "auras" & Space(1), "aura" & Space(1), "aurons" & Space(1), "aurez" & Space(1), "auront" & Space(1)}
        Dim pronom() As String = {"j' " & vbTab + vbTab, "tu " & vbTab + vbTab, "il, elle, on" & Space(1), "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim txt As String = ""
        Dim i As Integer = 0
        Dim n As Integer
        Dim longueur As Integer

        Do
            txt = txt & pronom(i) & vbTab + terminaison(i) & participe.Text & vbNewLine
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = txt
        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, terminaison(n))
            longueur = terminaison(n).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop Until n > 5
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Removing the last six characters keeps the "m", for example "promouvoir" (ten
        ' characters) gives "prom". The endings then supply "eus", "ouv" and so on. An item
        ' shorter than six characters would make Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        ' Only these two infinitives take "u", giving "ému" and "promu". Every other verb takes
        ' "û", so "mouvoir" gives "mû".
        If infinitif.Text = "émouvoir" Or infinitif.Text = "promouvoir" Then
            participe.Text = radical.Text & "u"
        Else
            participe.Text = radical.Text & "û"
        End If
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Runs on every activation, but loads Aconjuguer only when it has changed since the last load,
    ''' so a verb picked in Verbes is kept; Aconjuguer must hold at least six characters.
    ''' </summary>
    Private Sub TroisiemeMouvoir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' The radical, participle and first letter are derived the same way as in
        ' Verbes_SelectedIndexChanged, so both entry points leave the form in the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        If infinitif.Text = "émouvoir" Or infinitif.Text = "promouvoir" Then
            participe.Text = radical.Text & "u"
        Else
            participe.Text = radical.Text & "û"
        End If
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
