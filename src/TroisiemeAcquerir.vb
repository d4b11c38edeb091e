''' <summary>
''' Conjugates a verb into the Conjugaison rich text box, one tense per button. The verb is loaded
''' either from the Verbes list or, when the window is activated, from
''' ModuleTroisiemeGroupe.Aconjuguer. Both paths fill infinitif, radical and participe and store the
''' infinitive's first letter in premiereL. Each simple-tense button joins pronoun, radical and a
''' fixed-width ending on each line, then colors each ending red by walking the line feeds. Each
''' compound-tense button pairs an auxiliary with participe.Text and colors each auxiliary blue by
''' searching for it. Tense buttons read radical, participe and premiereL as they stand, so a verb
''' must be loaded first.
''' </summary>
Public Class TroisiemeAcquerir

    ''' <summary>
    ''' First character of the infinitive, set by both loaders; the simple tenses compare it with
    ''' six lowercase vowels to decide whether the first row uses the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' The tab padding differs per pronoun so the forms line up in one column; index 6, the elided
    ''' "j'", replaces index 0 only in the first row of a simple tense.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click

        Dim Indicatif() As String

        ' Endings are padded with spaces to exactly 6 characters, because the coloring loop below
        ' selects a fixed 6 characters before each line break.
        Indicatif = {"iers  ", "iers  ", "iert  ", "érons ", "érez  ", "ièrent"}


        Dim first As Integer
        first = 0
        Dim conjugai As String = ""

        Do While first <= 5
            ' The vowel check is case-sensitive and covers only these six letters; any other first
            ' letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And first = 0 Then
                conjugai = conjugai & pronom(6) & vbTab & radical.Text & Indicatif(first) & vbCrLf
            Else
                conjugai = conjugai & pronom(first) & vbTab & radical.Text & Indicatif(first) & vbCrLf
            End If
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai


        ' In the rich text box each vbCrLf is stored as a single line feed, so a line ends with
        ' its 6-character ending followed directly by that feed. Starting at 1 makes the first
        ' search begin at position 2, and each later search begins just after the previous feed.
        ' The loop stops when InStr returns 0.
        first = 1
        While first <> 0
            first = InStr(first + 1, Conjugaison.Text, vbLf)
            If first = 0 Then Exit While
            ' InStr is 1-based and Select is 0-based. For a feed at position 40, the feed sits at
            ' index 39, so the ending spans indexes 33 to 38, which is Select(33, 6), i.e. first -
            ' 7. The red color includes the padding spaces.
            Conjugaison.Select(first - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub


    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim imparfait() As String
        ' These endings are 7 characters wide, so the loop below uses Select(first - 8, 7); widths
        ' and offsets must change together.
        imparfait = {"érais  ", "érais  ", "érait  ", "érions ", "ériez  ", "éraient"}

        Dim first As Integer
        first = 0
        Dim conjugai As String = ""

        Do While first <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And first = 0 Then
                conjugai = conjugai & pronom(6) & vbTab & radical.Text & imparfait(first) & vbCrLf
            Else
                conjugai = conjugai & pronom(first) & vbTab & radical.Text & imparfait(first) & vbCrLf
            End If
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai

        first = 1
        While first <> 0
            first = InStr(first + 1, Conjugaison.Text, vbLf)
            If first = 0 Then Exit While
            Conjugaison.Select(first - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click

        Dim futur() As String
        ' The future endings are 6 wide, matching Select(first - 7, 6) below.
        futur = {"errai ", "erras ", "erra  ", "errons", "errez ", "erront"}

        Dim first As Integer
        first = 0
        Dim conjugai As String = ""
        Do While first <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And first = 0 Then
                conjugai = conjugai & pronom(6) & vbTab & radical.Text & futur(first) & vbCrLf
            Else
                conjugai = conjugai & pronom(first) & vbTab & radical.Text & futur(first) & vbCrLf
            End If
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai

        first = 1
        While first <> 0
            first = InStr(first + 1, Conjugaison.Text, vbLf)
            If first = 0 Then Exit While
            Conjugaison.Select(first - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim imper() As String
        ' Only three rows (tu, nous, vous forms) with no pronouns; each ending is 5 wide to match
        ' Select(first - 6, 5).
        imper = {"iers ", "érons", "érez "}

        Dim conjugai As String = ""
        Dim first As Integer
        first = 0

        Do While first <= 2
            ' No pronoun column here, so each line is just the radical, ending and line break.
            conjugai = conjugai & radical.Text & imper(first) & vbCrLf
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai
        first = 1
        While first <> 0
            first = InStr(first + 1, Conjugaison.Text, vbLf)
            If first = 0 Then Exit While
            Conjugaison.Select(first - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim Composant() As String
        ' These endings are 5 wide, matching Select(first - 6, 5) below.
        Composant = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}

        Dim first As Integer
        first = 0
        Dim conjugai As String = ""

        Do While first <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And first = 0 Then
                conjugai = conjugai & pronom(6) & vbTab & radical.Text & Composant(first) & vbCrLf
            Else
                conjugai = conjugai & pronom(first) & vbTab & radical.Text & Composant(first) & vbCrLf
            End If
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai

        first = 1
        While first <> 0
            first = InStr(first + 1, Conjugaison.Text, vbLf)
            If first = 0 Then Exit While
            Conjugaison.Select(first - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim Indicatif() As String
        ' The first entry is fixed as "j'" with no premiereL check, because the auxiliary forms in
        ' every compound tense here begin with a vowel.
        Dim tablo() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Indicatif = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}


        Dim conjugai As String = ""
        Dim first As Integer
        first = 0

        Do While first <= 5
            ' Each line holds the padded pronoun, a tab, the auxiliary with its trailing space,
            ' and then the participle.
            conjugai = conjugai & tablo(first) & vbTab & Indicatif(first) & participe.Text & vbCrLf
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai
        Dim longeur As Integer
        first = 1
        Dim second As Integer
        second = 0
        While second <= 5
            ' Each search starts just after the previous match, so the six auxiliaries are found
            ' in row order. A form that appears twice, such as "avais " or "eus ", therefore lands
            ' on its own row rather than the first one. vbBinaryCompare makes the match
            ' case-sensitive.
            first = InStr(first + 1, Conjugaison.Text, Indicatif(second), vbBinaryCompare)
            longeur = Indicatif(second).Length
            ' first - 1 converts InStr's 1-based position to Select's 0-based index; the blue
            ' selection includes the trailing space.
            Conjugaison.Select(first - 1, longeur)

            Conjugaison.SelectionColor = Color.Blue
            second += 1

        End While
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim Indicatif() As String
        Dim tablo() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        ' "avais " appears twice, and the advancing search start above colors both rows.
        Indicatif = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}


        Dim conjugai As String = ""
        Dim first As Integer
        first = 0

        Do While first <= 5
            conjugai = conjugai & tablo(first) & vbTab & Indicatif(first) & participe.Text & vbCrLf
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai
        Dim longeur As Integer
        first = 1
        Dim second As Integer
        second = 0
        While second <= 5
            first = InStr(first + 1, Conjugaison.Text, Indicatif(second), vbBinaryCompare)
            longeur = Indicatif(second).Length
            Conjugaison.Select(first - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
            second += 1

        End While
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim Indicatif() As String
        Dim tablo() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        ' "eus " appears twice; the search start moves past the first match, so the second row is
        ' found separately.
        Indicatif = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}


        Dim conjugai As String = ""
        Dim first As Integer
        first = 0

        Do While first <= 5
            conjugai = conjugai & tablo(first) & vbTab & Indicatif(first) & participe.Text & vbCrLf
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai
        Dim longeur As Integer
        first = 1
        Dim second As Integer
        second = 0
        While second <= 5
            first = InStr(first + 1, Conjugaison.Text, Indicatif(second), vbBinaryCompare)
            longeur = Indicatif(second).Length
            Conjugaison.Select(first - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
            second += 1

        End While
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim Indicatif() As String
        Dim tablo() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        ' Each form is distinct, but the search still advances so the rows are colored in order.
        Indicatif = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}


        Dim conjugai As String = ""
        Dim first As Integer
        first = 0

        Do While first <= 5
            conjugai = conjugai & tablo(first) & vbTab & Indicatif(first) & participe.Text & vbCrLf
            first += 1
        Loop
        Me.Conjugaison.Text = conjugai
        Dim longeur As Integer
        first = 1
        Dim second As Integer
        second = 0
        While second <= 5
            first = InStr(first + 1, Conjugaison.Text, Indicatif(second), vbBinaryCompare)
            longeur = Indicatif(second).Length
            Conjugaison.Select(first - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
            second += 1

        End While
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Me.Verbes.SelectedItem.ToString
        ' Drops the last 4 characters of the infinitive; an 8-character infinitive such as
        ' "acquérir" leaves "acqu", so "iers" gives "acquiers". An infinitive shorter than 4
        ' characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the radical plus "is", for example "acqu" becomes "acquis".
        participe.Text = radical.Text + "is"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Private Sub TroisiemeAcquerir_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Activated fires each time the window regains focus, so the verb from
        ' ModuleTroisiemeGroupe.Aconjuguer is loaded only when it differs from the last one
        ' loaded, and a verb picked in Verbes is kept otherwise.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; the two loaders must stay in step, or
        ' the tenses will differ depending on where the verb came from.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "is"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
