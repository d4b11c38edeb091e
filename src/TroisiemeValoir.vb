''' <summary>
''' Conjugates a verb whose infinitive comes either from the Verbes list or from Aconjuguer when the
''' form is activated. The last four letters are dropped to give a stem, "lu" is appended to give
''' the participle, and the first letter is kept for elision. Each simple-tense button builds one
''' line per person from pronoun, tab, stem and a padded ending, writes the lines into Conjugaison
''' and colors the endings red. Each compound-tense button builds lines from pronoun, auxiliary form
''' and participle, and colors the auxiliary blue. The tense handlers read radical, participe and
''' premiereL, so one of the two loaders must run first.
''' </summary>
Public Class TroisiemeValoir

    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 holds the elided form, which replaces index 0 when the verb starts with a vowel; the
    ''' tabs keep the verb column aligned.
    ''' </summary>
    Dim pronom As String() = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click


        ' Each ending is padded to 4 characters, so the red selection below, which always takes
        ' the 4 characters before a line feed, covers exactly the ending.
        Dim terminaison As String() = {"ux  ", "ux  ", "ut  ", "lons", "lez ", "lent"}
        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            ' Elision applies only to the first person singular, and only when premiereL is one of
            ' the listed lowercase letters; the comparison is case-sensitive, so a capitalized
            ' initial keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        ' The Integer is tested as a Boolean, so the loop runs while the last search found
        ' something; each search starts one past the previous line feed, and InStr returns 0 after
        ' the last line, which ends the loop.
        While position
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            ' InStr is 1-based, so a feed found at p sits at 0-based index p-1 and the 4-character
            ' ending starts at p-5; with stem "va" the first line "je", two tabs, tab, "vaux  " is
            ' 12 characters, so p = 13 and indexes 8 to 11 are selected.
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        ' These endings are padded to 6 characters, which matches Select(position - 7, 6) below.
        Dim terminaison As String() = {"lais  ", "lais  ", "lait  ", "lions ", "liez  ", "laient"}
        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        While position
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            ' Same search as in present_Click, widened to the 6-character endings, so the ending
            ' starts at p-7.
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        ' Padded to six characters for the same Select(position - 7, 6) used by the imperfect.
        Dim terminaison As String() = {"udrai ", "udras ", "udra  ", "udrons", "udrez ", "udront"}
        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        While position
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While


    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        ' Only three lines and no pronoun column, so each line is just stem plus ending; the
        ' endings share the 4-character width that Select(position - 5, 4) expects.
        Dim terminaison As String() = {"ux  ", "lons", "lez "}
        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbNewLine
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        While position
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While


    End Sub


    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click


        ' Six characters again to match Select(position - 7, 6); the lines are built from
        ' radical.Text like the other simple tenses.
        Dim terminaison As String() = {"lus   ", "lus   ", "lut   ", "lûmes ", "lûtes ", "lurent"}
        Dim texte As String
        Dim radicalsimple As String
        radicalsimple = radical.Text.Substring(0, Len(radical.Text) - 1)
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        While position
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While


    End Sub


    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click


        Dim terminaison As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field, so index 0 is "j' " here; every auxiliary form in
        ' these compound tenses begins with a vowel.
        Dim pronom As String() = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            ' Auxiliary comes before the participle, e.g. "ai valu" for stem "va".
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Dim longueur As Integer
        For i = 0 To 5
            ' Position is carried over between iterations, so each auxiliary is searched for only
            ' after the previous hit, which keeps the six matches in line order; binary compare
            ' makes the match case-sensitive.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueur = terminaison(i).Length
            ' Select takes a 0-based start, hence position - 1; the selected length includes the
            ' trailing space.
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i


    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click


        Dim terminaison As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom As String() = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Dim longueur As Integer
        For i = 0 To 5
            ' "avais " is the ending for both the first and second persons; because the second
            ' search starts one past the first hit, it lands on the "tu" line rather than matching
            ' line one again.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueur = terminaison(i).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i


    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click


        Dim terminaison As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom As String() = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Dim longueur As Integer
        For i = 0 To 5
            ' The carried-over position handles the repeated "eus " the same way, coloring the
            ' first two lines in turn.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueur = terminaison(i).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click


        Dim terminaison As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom As String() = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String
        texte = ""
        Dim i As Integer
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = texte
        Dim position As Integer
        position = 1
        Dim longueur As Integer
        For i = 0 To 5
            ' Same search as in PasseCompose_Click; each auxiliary is colored blue together with
            ' its trailing space.
            position = InStr(position + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            longueur = terminaison(i).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Requires an infinitive of at least four characters; "valoir" gives the stem "va", and
        ' the participle becomes "valu".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "lu"
        ' Only the first character is kept; the tense handlers compare it with vowels to choose
        ' "j' " over "je".
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    ''' <summary>
    ''' Activated fires each time the form becomes active, so the display goes back to Aconjuguer
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeValoir_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so either path leaves radical,
        ' participe and premiereL in the state the tense handlers expect.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
