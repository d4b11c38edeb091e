''' <summary>
''' Conjugates a verb into the rich text box Conjugaison, one tense per button, from three values
''' set when a verb is chosen: radical (the infinitive minus its last four characters), participe
''' (radical plus "u") and premiereL (the infinitive's first character). Verbes_SelectedIndexChanged
''' and the Activated handler both fill these values, and the tense handlers only read them. Each
''' simple tense builds one line per person from a pronoun, radical and a fixed-width ending, then
''' colours that ending red by counting back from each line feed. Each compound tense writes an
''' auxiliary form followed by participe, and finds each auxiliary by searching so it can colour it
''' blue.
''' </summary>
Public Class TroisiemePlaire
    ''' <summary>
    ''' First character of the infinitive; when it is one of a, e, i, o, u or é, the first-person
    ''' singular uses the elided pronoun at pronom(6) instead of "je".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, so that a later activation with the
    ''' same value leaves the user's choice in Verbes alone.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons and index 6 is the elided "j'" that replaces index 0.
    ''' Tabs pad the shorter pronouns so the verb forms line up in one column; "il, elle, on " is
    ''' long enough to need none.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        'Present
        Dim terminaison() As String = {"ais   ", "ais   ", "aît   ", "aisons", "aisez ", "aisent"}
        Dim ListePresent As String
        Dim i As Integer
        ListePresent = ""
        For i = 0 To 5
            ' The third-person singular of "taire" is written "tait" without the circumflex, so it
            ' gets its own ending, padded to the same six characters to keep the red highlight
            ' aligned.
            If ((infinitif.Text = "taire") And (i = 2)) Then
                ListePresent = ListePresent & pronom(i) & vbTab & radical.Text + "ait   " + vbCrLf
            Else
                ' Elision applies only when i is 0, so only the first line ever uses pronom(6).
                If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And (i = 0) Then
                    ListePresent = ListePresent & pronom(6) & vbTab & radical.Text + terminaison(i) + vbCrLf
                Else
                    ListePresent = ListePresent & pronom(i) & vbTab & radical.Text + terminaison(i) + vbCrLf
                End If
            End If
        Next
        Conjugaison.Text = ListePresent
        ' InStr is 1-based, so a line feed found at position i sits at 0-based index i-1.
        ' Select(i-7, 6) covers the six characters just before it, which is the width of every
        ' padded ending in this tense. Searching again from i+1 moves on to the next line, and the
        ' loop ends when InStr returns 0. For example, "plaire" gives radical "pl", and that line
        ' reads "plais" followed by three spaces.
        i = 1
        While (i <> 0)
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim Listeimparfait As String
        ' Endings are padded to eight characters, the length of "aisaient", which is why the
        ' highlight below uses Select(i-9, 8).
        Dim terminaison() As String = {"aisais  ", "aisais  ", "aisait  ", "aisions ", "aisiez  ", "aisaient"}
        Dim i As Integer
        Listeimparfait = ""
        For i = 0 To 5
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And (i = 0) Then
                Listeimparfait = Listeimparfait & pronom(6) & vbTab & radical.Text + terminaison(i) + vbCrLf
            Else
                Listeimparfait = Listeimparfait & pronom(i) & vbTab & radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = Listeimparfait
        i = 1
        While (i <> 0)
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim Listefutur As String
        ' All six endings are six characters wide, so the same Select(i-7, 6) highlight as the
        ' present tense applies.
        Dim terminaison() As String = {"airai ", "airas ", "aira  ", "airons", "airez ", "airont"}
        Dim i As Integer
        Listefutur = ""
        For i = 0 To 5
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And (i = 0) Then
                Listefutur = Listefutur & pronom(6) & vbTab & radical.Text + terminaison(i) + vbCrLf
            Else
                Listefutur = Listefutur & pronom(i) & vbTab & radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = Listefutur
        i = 1
        While (i <> 0)
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim Impperatif As String
        ' The imperative has only three persons and no pronouns, so each line is just radical plus
        ' ending, still padded to six characters for the highlight.
        Dim terminaison() As String = {"ais   ", "aisons", "aisez "}
        Dim i As Integer
        Impperatif = ""
        For i = 0 To 2
            Impperatif = Impperatif & radical.Text + terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = Impperatif
        i = 1
        While (i <> 0)
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim Listepasse As String
        ' Endings are padded to five characters, the length of "urent", which matches Select(i-6,
        ' 5) below. For example, "plaire" gives "plus".
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim i As Integer
        Listepasse = ""
        For i = 0 To 5
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And (i = 0) Then
                Listepasse = Listepasse & pronom(6) & vbTab & radical.Text + terminaison(i) + vbCrLf
            Else
                Listepasse = Listepasse & pronom(i) & vbTab & radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = Listepasse
        i = 1
        While (i <> 0)
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field and always starts with "j'", because every auxiliary
        ' form here begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Listepasse As String
        Dim i As Integer
        Listepasse = ""
        For i = 0 To 5
            Listepasse = Listepasse & pronom(i) & vbTab & terminaison(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = Listepasse
        ' j starts at 1, and each search begins at j+1, just past the previous match, so each
        ' person's auxiliary is found in its own line in order. Subtracting 1 turns InStr's
        ' 1-based result into the 0-based start that Select needs, and the trailing space in each
        ' ending is coloured with it.
        Dim longueurF, j As Integer
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueurF = terminaison(i).Length
            Conjugaison.Select(j - 1, longueurF)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Imperfect forms of "avoir", each followed by a space, joined to participe to form the
        ' pluperfect. They are found and coloured blue the same way as in the passé composé.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Listepasse As String
        Dim i As Integer
        Listepasse = ""
        For i = 0 To 5
            Listepasse = Listepasse & pronom(i) & vbTab & terminaison(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = Listepasse
        Dim longueurF, j As Integer
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueurF = terminaison(i).Length
            Conjugaison.Select(j - 1, longueurF)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub


    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Past-historic forms of "avoir", each with a trailing space, used for the past anterior.
        ' The search and blue highlight work as in the other compound tenses.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Listepasse As String
        Dim i As Integer
        Listepasse = ""
        For i = 0 To 5
            Listepasse = Listepasse & pronom(i) & vbTab & terminaison(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = Listepasse
        Dim longueurF, j As Integer
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueurF = terminaison(i).Length
            Conjugaison.Select(j - 1, longueurF)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future forms of "avoir", each with a trailing space, used for the future perfect. They
        ' are highlighted in blue by searching, as in the other compound tenses.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Listepasse As String
        Dim i As Integer
        Listepasse = ""
        For i = 0 To 5
            Listepasse = Listepasse & pronom(i) & vbTab & terminaison(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = Listepasse
        Dim longueurF, j As Integer
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueurF = terminaison(i).Length
            Conjugaison.Select(j - 1, longueurF)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The selected item must have at least four characters, since four are removed to get the
        ' radical. For example, "taire" has length 5, which leaves radical "t" and participe "tu".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the verb is reset to Aconjuguer only
    ''' when Aconjuguer has changed since it was last applied, keeping any choice made in Verbes.
    ''' </summary>
    Private Sub TroisiemePlaire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives radical, participe and premiereL exactly as Verbes_SelectedIndexChanged does, so
        ' the tense buttons behave the same whichever handler set the verb last.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
