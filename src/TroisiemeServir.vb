''' <summary>
''' Builds conjugation tables for a verb by cutting the last three characters off its infinitive to
''' get a radical, then adding fixed endings, with the participle made from that radical plus "vi".
''' Choosing a verb in the list, or reactivating the form after ModuleTroisiemeGroupe.Aconjuguer has
''' changed, sets infinitif, radical, participe and premiereL, and every tense button reads those
''' values. Simple tenses join the radical to each ending, switch "je" to "j'" for a verb that
''' starts with a vowel, and colour each ending red. Compound tenses put an avoir form before the
''' participle and colour that form blue. Each button replaces the whole Conjugaison text.
''' </summary>
Public Class TroisiemeServir

    ''' <summary>
    ''' First character of the current infinitive, set by both verb loaders. It stays Nothing until
    ''' a verb is loaded, so the vowel test fails and "je" is used.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last ModuleTroisiemeGroupe.Aconjuguer value applied by Activated. It starts as Nothing.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 match the six persons, and the tabs pad short pronouns so the verb forms line
    ''' up in one column. Index 6 is the elided first person and only ever replaces index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim texte As String
        ' Every ending is padded with spaces to four characters, so the fixed-width selection
        ' below always covers exactly the ending. For example, radical "ser" gives "sers   " and
        ' "servons".
        Dim terminaison(5) As String

        ' Affecter la valeur "e" o "a" au pronom en cas de rencontre d'une voyelle
        terminaison(0) = "s   "
        terminaison(1) = "s   "
        terminaison(2) = "t   "
        terminaison(3) = "vons"
        terminaison(4) = "vez "
        terminaison(5) = "vent"

        texte = ""
        For i = 0 To 5

            ' The And applies to the whole bracketed Or group, so only the first row can take
            ' pronom(6). All other rows use their own pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" _
                          Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

        Next i
        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Do While c1 <> 0
            ' InStr is one-based and starts searching at c1 + 1, so each pass finds the line feed
            ' after the previous one. After the sixth row it returns 0 and the loop ends.
            c1 = InStr(c1 + 1, Conjugaison.Text, vbLf)
            If c1 = 0 Then Exit Do
            ' c1 - 1 is the zero-based index of the line feed, so starting at c1 - 5 selects the
            ' four characters just before it, which hold the padded ending.
            Conjugaison.Select(c1 - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click

        Dim texte As String
        ' Endings here are padded to six characters to match the selection width of 6 below.
        ' "vaient" is the longest ending and sets that width.
        Dim terminaison(5) As String

        ' Affecter la valeur "e" o "a" au pronom en cas de rencontre d'une voyelle
        terminaison(0) = "vais  "
        terminaison(1) = "vais  "
        terminaison(2) = "vait  "
        terminaison(3) = "vions "
        terminaison(4) = "viez  "
        terminaison(5) = "vaient"

        texte = ""
        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" _
                    Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

        Next i
        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Do While c1 <> 0
            c1 = InStr(c1 + 1, Conjugaison.Text, vbLf)
            If c1 = 0 Then Exit Do
            ' Starting at c1 - 7 with length 6 takes the six characters just before each line
            ' feed.
            Conjugaison.Select(c1 - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click

        Dim texte As String
        ' Future endings are padded to six characters, the length of "virons" and "viront", for
        ' the six-wide red selection.
        Dim terminaison(5) As String

        ' Affecter la valeur "e" o "a" au pronom en cas de rencontre d'une voyelle
        terminaison(0) = "virai "
        terminaison(1) = "viras "
        terminaison(2) = "vira  "
        terminaison(3) = "virons"
        terminaison(4) = "virez "
        terminaison(5) = "viront"

        texte = ""
        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" _
                    Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

        Next i
        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Do While c1 <> 0
            c1 = InStr(c1 + 1, Conjugaison.Text, vbLf)
            If c1 = 0 Then Exit Do
            Conjugaison.Select(c1 - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click

        Dim texte As String
        ' Only three rows are built, with no pronoun column. The endings are still padded to four
        ' characters for the selection below.
        Dim terminaison(2) As String

        terminaison(0) = "s   "
        terminaison(1) = "vons"
        terminaison(2) = "vez "


        texte = ""
        For i = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbCrLf
        Next i
        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Do While c1 <> 0
            c1 = InStr(c1 + 1, Conjugaison.Text, vbLf)
            If c1 = 0 Then Exit Do
            ' Same four-character selection as the present tense, applied to three lines instead
            ' of six.
            Conjugaison.Select(c1 - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim texte As String
        ' Passé simple endings are padded to six characters, the length of "virent", to match
        ' Select(c1 - 7, 6).
        Dim terminaison(5) As String

        ' Affecter la valeur "e" o "a" au pronom en cas de rencontre d'une voyelle
        terminaison(0) = "vis   "
        terminaison(1) = "vis   "
        terminaison(2) = "vit   "
        terminaison(3) = "vîmes "
        terminaison(4) = "vîtes "
        terminaison(5) = "virent"


        texte = ""
        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" _
                    Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If

        Next i
        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Do While c1 <> 0
            c1 = InStr(c1 + 1, Conjugaison.Text, vbLf)
            If c1 = 0 Then Exit Do
            Conjugaison.Select(c1 - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click

        Dim texte As String
        Dim terminaison(5) As String
        ' This local array hides the pronom field, so the first row is always "j' ". That fits
        ' each auxiliary used in these handlers, since they all start with a vowel.
        Dim pronom(5) As String


        terminaison(0) = "ai "
        terminaison(1) = "as "
        terminaison(2) = "a "
        terminaison(3) = "avons "
        terminaison(4) = "avez "
        terminaison(5) = "ont "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        For i = 0 To 5
            ' The auxiliary comes first, then the participle. For example, radical "ser" gives "j'
            ' \t\t\tai servi".
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Dim lon As Integer
        For i = 0 To 5
            ' The search looks for the auxiliary text itself, starting one character past the
            ' previous match, so each row's form is found in order. c1 - 1 turns the one-based
            ' result into Select's zero-based start.
            c1 = InStr(c1 + 1, Conjugaison.Text, terminaison(i))
            lon = terminaison(i).Length
            ' The selection length includes the auxiliary's trailing space.
            Conjugaison.Select(c1 - 1, lon)
            Conjugaison.SelectionColor = Color.Blue
        Next i

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click

        Dim texte As String
        Dim terminaison(5) As String
        Dim pronom(5) As String


        terminaison(0) = "avais "
        terminaison(1) = "avais "
        terminaison(2) = "avait "
        terminaison(3) = "avions "
        terminaison(4) = "aviez "
        terminaison(5) = "avaient "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        For i = 0 To 5
            ' Gives, for example, "tu \t\t\tavais servi" when the participle is "servi".
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Dim lon As Integer
        For i = 0 To 5
            ' "avais " appears in both of the first two rows. Because each search starts past the
            ' previous match, the second pass lands on the "tu" row rather than the first row
            ' again.
            c1 = InStr(c1 + 1, Conjugaison.Text, terminaison(i))
            lon = terminaison(i).Length
            Conjugaison.Select(c1 - 1, lon)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click

        Dim texte As String
        Dim terminaison(5) As String
        Dim pronom(5) As String


        terminaison(0) = "eus "
        terminaison(1) = "eus "
        terminaison(2) = "eut "
        terminaison(3) = "eûmes "
        terminaison(4) = "eûtes "
        terminaison(5) = "eurent "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        For i = 0 To 5
            ' The same layout with the passé simple of avoir as the auxiliary.
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Dim lon As Integer
        For i = 0 To 5
            ' "eus " is repeated in rows 0 and 1, and each search starts after the previous match,
            ' so each row gets its own blue selection.
            c1 = InStr(c1 + 1, Conjugaison.Text, terminaison(i))
            lon = terminaison(i).Length
            Conjugaison.Select(c1 - 1, lon)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim texte As String
        Dim terminaison(5) As String
        Dim pronom(5) As String


        terminaison(0) = "aurai "
        terminaison(1) = "auras "
        terminaison(2) = "aura "
        terminaison(3) = "aurons "
        terminaison(4) = "aurez "
        terminaison(5) = "auront "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        texte = ""
        For i = 0 To 5
            ' The same layout with the future of avoir as the auxiliary.
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i

        Conjugaison.Text = texte

        Dim c1 As Integer = 1
        Dim lon As Integer
        For i = 0 To 5
            ' Each future form of avoir appears once, so the searches move forward through rows 0
            ' to 5.
            c1 = InStr(c1 + 1, Conjugaison.Text, terminaison(i))
            lon = terminaison(i).Length
            Conjugaison.Select(c1 - 1, lon)
            Conjugaison.SelectionColor = Color.Blue
        Next i

    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' An item must be selected, because SelectedItem.ToString is called directly. For example,
        ' "servir" gives radical "ser", participe "servi" and premiereL "s".
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' An infinitive shorter than three characters makes Substring throw. One of exactly three
        ' characters gives an empty radical.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "vi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated runs every time the window regains focus. It reloads the verb from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when it has changed, so a verb picked in the list is
    ''' kept.
    ''' </summary>
    Private Sub TroisiemeServir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' The Visual Basic string = operator treats Nothing and "" as equal, so an empty
        ' Aconjuguer on the first activation also exits here.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so both loaders keep radical,
        ' participe and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "vi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
