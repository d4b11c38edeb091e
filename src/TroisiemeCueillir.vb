Public Class TroisiemeCueillir
    ''' <summary>
    ''' First character of the infinitive. The simple tenses compare it with a, e, i, o, u and é to
    ''' decide whether the first row uses the elided pronoun. Only these lowercase letters are
    ''' tested, so an uppercase first letter keeps "je".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' The last value read from ModuleTroisiemeGroupe.Aconjuguer. The Activated handler compares
    ''' against it so that it reloads the verb only when that value has changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow person order and line up with each terminaison array. Index 6 is the
    ''' elided form that replaces index 0 for a vowel-initial verb. The tabs and spaces pad the
    ''' pronouns into a column before the verb.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim i As Integer
        ' Every ending is padded to three characters. This lets the highlight loop below color a
        ' fixed-width block ending right before each line break.
        Dim terminaison() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        Dim texte As String = ""

        For i = 0 To 5
            ' Only the first row (i = 0) can switch to "j'". For example, "accueillir" gives
            ' premiereL "a", so row 0 becomes "j'" plus radical plus "e". The other rows always
            ' use pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If
        Next

        ' Assigning Text replaces the whole content of Conjugaison, so the coloring below must run
        ' after this line. It colors each row's ending red.
        Conjugaison.Text = texte


        ' InStr is 1-based and returns 0 once no further line break exists, which ends the loop.
        ' Each search starts one past the previous hit. Select takes a 0-based start, so Select(i
        ' - 4, 3) spans the three characters directly before position i.
        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i Then

                Conjugaison.Select(i - 4, 3)
                Conjugaison.SelectionColor = Color.Red

            Else

                Exit Do

            End If
        Loop

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim i As Integer

        ' Padded to five characters to match the Select(i - 6, 5) width used in the highlight loop
        ' of this method.
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If
        Next

        Conjugaison.Text = texte


        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i Then

                ' Five-character window: the 0-based start i - 6 covers the five characters just
                ' before the line break at 1-based position i.
                Conjugaison.Select(i - 6, 5)
                Conjugaison.SelectionColor = Color.Red

            Else

                Exit Do

            End If
        Loop

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim i As Integer

        ' These endings begin with "er" and are appended to the same radical, which is the
        ' infinitive minus two letters. They are also padded to five characters for the red
        ' highlight.
        Dim terminaison() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If
        Next

        Conjugaison.Text = texte


        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i Then

                Conjugaison.Select(i - 6, 5)
                Conjugaison.SelectionColor = Color.Red

            Else

                Exit Do

            End If
        Loop

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim i As Integer
        ' The imperative has only three rows and no pronoun column, so premiereL and pronom are
        ' not used here. Each line is just radical plus ending.
        Dim terminaison() As String = {"e  ", "ons", "ez "}
        Dim texte As String = ""
        For i = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbCrLf

        Next

        Conjugaison.Text = texte


        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i Then

                Conjugaison.Select(i - 4, 3)
                Conjugaison.SelectionColor = Color.Red

            Else

                Exit Do

            End If
        Loop

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click

        Dim i As Integer

        ' Passé simple endings, padded to five characters like the other five-wide tenses so that
        ' Select(i - 6, 5) lines up.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If
        Next

        Conjugaison.Text = texte


        i = 1
        Do
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i Then

                Conjugaison.Select(i - 6, 5)
                Conjugaison.SelectionColor = Color.Red

            Else

                Exit Do

            End If
        Loop

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click

        Dim i As Integer
        Dim longueur As Integer
        ' In the compound tenses, terminaison holds the auxiliary form plus a trailing space, not
        ' an ending. The participle is appended after it, and the auxiliary is what gets
        ' highlighted in blue.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the pronom field (Visual Basic names are case-insensitive). It
        ' starts with "j'" unconditionally because every auxiliary listed in these compound tenses
        ' begins with a vowel.
        Dim Pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String = ""
        For i = 0 To 5

            texte = texte & Pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf

        Next

        Conjugaison.Text = texte


        i = 1

        ' Each auxiliary is searched in row order. Because the search restarts just after the
        ' previous match, row j's text is looked for only after row j - 1's hit.
        For j As Integer = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, terminaison(j))


            longueur = terminaison(j).Length
            ' i - 1 converts InStr's 1-based result to the 0-based start Select expects. The
            ' length covers the auxiliary and its trailing space.
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue


        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim i As Integer
        Dim longueur As Integer
        ' Auxiliary forms for the plus-que-parfait, searched and colored exactly as in
        ' PasseCompose_Click.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim Pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String = ""
        For i = 0 To 5

            texte = texte & Pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf

        Next

        Conjugaison.Text = texte


        i = 1

        For j As Integer = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, terminaison(j))


            longueur = terminaison(j).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue


        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim i As Integer
        Dim longueur As Integer
        ' Auxiliary forms for the passé antérieur, highlighted by the same chained search.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim Pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String = ""
        For i = 0 To 5

            texte = texte & Pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf

        Next

        Conjugaison.Text = texte


        i = 1

        For j As Integer = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, terminaison(j))


            longueur = terminaison(j).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue


        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim i As Integer
        Dim longueur As Integer
        ' Auxiliary forms for the futur antérieur, highlighted by the same chained search.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim Pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim texte As String = ""
        For i = 0 To 5

            texte = texte & Pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf

        Next

        Conjugaison.Text = texte


        i = 1

        For j As Integer = 0 To 5
            i = InStr(i + 1, Conjugaison.Text, terminaison(j))


            longueur = terminaison(j).Length
            Conjugaison.Select(i - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue


        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The chosen list entry becomes the infinitive. The derived fields below are recomputed
        ' from it so that all tense buttons use the new verb.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical drops the last two characters of the infinitive, so the infinitive needs at
        ' least two characters or Substring throws. For example, "cueillir" gives "cueill".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' The participle is the radical plus "i", for example "cueill" gives "cueilli". The
        ' compound tenses append it after the auxiliary.
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeCueillir_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeCueillir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs each time the form is activated. It sets the labels from
        ' ModuleTroisiemeGroupe.Aconjuguer only when that value has changed, so a verb picked in the
        ' combo box is kept.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Record the value before deriving the labels, so that the next activation with the same
        ' value exits early.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged. Both places must stay in step, since
        ' the tense buttons read radical, participe and premiereL no matter which path set them.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
