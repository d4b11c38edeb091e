''' <summary>
''' A form that writes out the conjugation of the verb "aller" in the rich-text box Conjugaison, one
''' tense per button, and colours the verb forms. The simple-tense handlers join each pronoun, a tab
''' and a verb form padded to one fixed width, then find each line feed and colour the fixed number
''' of characters just before it red. The compound-tense handlers join pronoun, auxiliary and the
''' text of participe plus an agreement ending, then search for each auxiliary in turn and colour it
''' blue. The Activated handler fills participe, so the compound tenses rely on it having run first.
''' </summary>
Public Class TroisiemeAller
    Private Sub present_Click(sender As Object, e As EventArgs) _
        Handles present.Click
        Dim present(5) As String
        Dim pronom(5) As String
        Dim conj As String
        Dim i As Integer
        ' Every form is padded with spaces to six characters, because the colouring loop below
        ' selects a fixed six characters before each line end rather than measuring each word.
        present(0) = "vais  "
        present(1) = "vas   "
        present(2) = "va    "
        present(3) = "allons"
        present(4) = "allez "
        present(5) = "vont  "
        ' The trailing tabs differ per pronoun so that the verb column lines up whatever the
        ' pronoun's length.
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab
        conj = ""
        For i = 0 To 5
            conj = conj & pronom(i) & vbTab & present(i) & vbCrLf
        Next
        ' Conjugaison is read back through Text below, so the offsets depend on the box returning
        ' each line end as a single line feed, as a RichTextBox does.
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        While i <> 0
            ' InStr is 1-based and returns 0 when no further line feed exists, which ends the
            ' loop; since every line, the last included, ends with a break, all six lines get
            ' coloured.
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Worked example: the first line is "je " plus two tabs (5 characters), a tab (1) and
            ' "vais  " (6), so its line feed sits at 0-based 12 and InStr returns 13; Select(6, 6)
            ' then covers characters 6 to 11, exactly the padded form.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) _
        Handles imparfait.Click
        Dim present(5) As String
        Dim pronom(5) As String
        Dim conj As String
        Dim i As Integer
        ' These forms are padded to eight characters, the length of "allaient", which is why this
        ' loop uses Select(i - 9, 8) instead of six.
        present(0) = "allais  "
        present(1) = "allais  "
        present(2) = "allait  "
        present(3) = "allions "
        present(4) = "alliez  "
        present(5) = "allaient"
        ' Chr(39) is the apostrophe, giving "j'" for forms that start with a vowel.
        pronom(0) = "j" & Chr(39) & " " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab
        conj = ""
        For i = 0 To 5
            conj = conj & pronom(i) & vbTab & present(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) _
        Handles futur.Click
        Dim present(5) As String
        Dim pronom(5) As String
        Dim conj As String
        Dim i As Integer
        ' Padded to five characters to match "irai " and "irons"; the loop therefore selects five
        ' characters starting six before the line feed.
        present(0) = "irai "
        present(1) = "iras "
        present(2) = "ira  "
        present(3) = "irons"
        present(4) = "irez "
        present(5) = "iront"
        pronom(0) = "j" & Chr(39) & " " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab
        conj = ""
        For i = 0 To 5
            conj = conj & pronom(i) & vbTab & present(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim present(2) As String
        Dim conj As String
        Dim i As Integer
        ' Each form has a leading space and is seven characters long, but the loop below colours
        ' only the last six, so the space stays uncoloured.
        present(0) = " va    "
        present(1) = " allons"
        present(2) = " allez "
        conj = ""
        For i = 0 To 2
            conj = conj & present(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim present(5) As String
        Dim pronom(5) As String
        Dim conj As String
        Dim i As Integer
        ' Padded to eight characters like the imparfait; "allèrent" sets the width.
        present(0) = "allai   "
        present(1) = "allas   "
        present(2) = "alla    "
        present(3) = "allâmes "
        present(4) = "allâtes "
        present(5) = "allèrent"
        pronom(0) = "j" & Chr(39) & " " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab
        conj = ""
        For i = 0 To 5
            conj = conj & pronom(i) & vbTab & present(i) & vbCrLf
        Next
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Eight rows instead of six because "il, on" and "elle", and "ils" and "elles", are split
        ' so that the participle can take a feminine or plural ending.
        Dim present(7) As String
        Dim pronom(7) As String
        Dim conj As String
        Dim i As Integer, j As Integer
        present(0) = "suis "
        present(1) = "es "
        present(2) = "est "
        present(3) = "est "
        present(4) = "sommes "
        present(5) = "êtes "
        present(6) = "sont "
        present(7) = "sont "
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab
        conj = ""
        ' Rows 0 to 2 take the participle bare, row 3 adds "e", rows 4 to 6 add "s" and row 7 adds
        ' "es"; for example row 3 reads "elle", tabs, "est " and "allée".
        For i = 0 To 2
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & vbCrLf
        Next
        conj = conj & pronom(3) & vbTab & present(3) & participe.Text & "e" & vbCrLf
        For i = 4 To 6
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & "s" & vbCrLf
        Next
        conj = conj & pronom(7) & vbTab & present(7) & participe.Text & "es" & vbCrLf
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        ' Here the forms are not padded, so instead of fixed offsets each auxiliary is located by
        ' searching the text for it.
        Dim ic As Integer
        For j = 0 To 7
            ' Each search starts one past the previous match, which lets repeated auxiliaries such
            ' as the two "est " rows be found on successive lines rather than twice on the first.
            i = InStr(i + 1, Conjugaison.Text, present(j))
            ic = present(j).Length
            ' InStr gives a 1-based position while Select takes a 0-based start, hence i - 1; the
            ' length includes the auxiliary's trailing space.
            Conjugaison.Select(i - 1, ic)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim present(7) As String
        Dim pronom(7) As String
        Dim conj As String
        Dim i As Integer, j As Integer
        ' Same layout and blue colouring as the passé composé, with the imperfect of "être" as
        ' auxiliary and "j'" in row 0.
        present(0) = "étais "
        present(1) = "étais "
        present(2) = "était "
        present(3) = "était "
        present(4) = "étions "
        present(5) = "étiez "
        present(6) = "étaient "
        present(7) = "étaient "
        pronom(0) = "j" & Chr(39) & " " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab
        conj = ""
        For i = 0 To 2
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & vbCrLf
        Next
        conj = conj & pronom(3) & vbTab & present(3) & participe.Text & "e" & vbCrLf
        For i = 4 To 6
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & "s" & vbCrLf
        Next
        conj = conj & pronom(7) & vbTab & present(7) & participe.Text & "es" & vbCrLf
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        Dim ic As Integer
        For j = 0 To 7
            i = InStr(i + 1, Conjugaison.Text, present(j))
            ic = present(j).Length
            Conjugaison.Select(i - 1, ic)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim present(7) As String
        Dim pronom(7) As String
        Dim conj As String
        Dim i As Integer, j As Integer
        ' The singular forms carry two trailing spaces, and since the colour length is the string
        ' length, both spaces are coloured along with the word.
        present(0) = "fus  "
        present(1) = "fus  "
        present(2) = "fut  "
        present(3) = "fut  "
        present(4) = "fûmes "
        present(5) = "fûtes "
        present(6) = "furent "
        present(7) = "furent "
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab
        conj = ""
        For i = 0 To 2
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & vbCrLf
        Next
        conj = conj & pronom(3) & vbTab & present(3) & participe.Text & "e" & vbCrLf
        For i = 4 To 6
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & "s" & vbCrLf
        Next
        conj = conj & pronom(7) & vbTab & present(7) & participe.Text & "es" & vbCrLf
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        Dim ic As Integer
        For j = 0 To 7
            ' The sequential search from the previous match keeps "fus  " and "fut  " from being
            ' matched again on an earlier row.
            i = InStr(i + 1, Conjugaison.Text, present(j))
            ic = present(j).Length
            Conjugaison.Select(i - 1, ic)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim present(7) As String
        Dim pronom(7) As String
        Dim conj As String
        Dim i As Integer, j As Integer
        ' Same structure as the other compound tenses, with the future of "être" as auxiliary.
        present(0) = "serai "
        present(1) = "seras "
        present(2) = "sera "
        present(3) = "sera "
        present(4) = "serons "
        present(5) = "serez "
        present(6) = "seront "
        present(7) = "seront "
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab
        conj = ""
        For i = 0 To 2
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & vbCrLf
        Next
        conj = conj & pronom(3) & vbTab & present(3) & participe.Text & "e" & vbCrLf
        For i = 4 To 6
            conj = conj & pronom(i) & vbTab & present(i) & participe.Text & "s" & vbCrLf
        Next
        conj = conj & pronom(7) & vbTab & present(7) & participe.Text & "es" & vbCrLf
        Conjugaison.Text = conj
        'Mettre en couleur
        i = 1
        Dim ic As Integer
        For j = 0 To 7
            i = InStr(i + 1, Conjugaison.Text, present(j))
            ic = present(j).Length
            Conjugaison.Select(i - 1, ic)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub TroisiemeAller_Activated(sender As Object, e As EventArgs) _
    Handles Me.Activated
        ' Activated runs each time the form gains focus, so the infinitive is refreshed from the
        ' module's shared value on every activation.
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' The compound-tense handlers build their text from participe, and this line resets it to
        ' "allé" on each activation, replacing anything typed there.
        participe.Text = "allé"
    End Sub
End Class
