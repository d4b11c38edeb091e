''' <summary>
''' Builds and shows the conjugation of a first-group verb in -eler whose stem takes è before a
''' silent syllable, one tense per button, in the Conjugaison rich text box. The verb arrives either
''' from the Verbes list or from ModulePremierGroupe.AconjuguerG1 when the form is activated; both
''' paths fill infinitif, radical, participe and premiereL, which every tense handler reads, so one
''' of them must run before a tense button gives a meaningful table. Simple tenses join pronoun,
''' stem and a space-padded ending, then colour each ending red by its fixed width before the line
''' end. Compound tenses join pronoun, an avoir form and the participle, then colour the auxiliary
''' blue by searching for it line by line.
''' </summary>
Public Class PremierGroupeElerExceptions

    ''' <summary>
    ''' First character of the infinitive, set on list selection or activation; the simple-tense
    ''' handlers compare it with a, e, i, o, u and é to replace "je" with "j'".
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Last value of AconjuguerG1 that was loaded, so Activated can tell whether it has changed
    ''' since then.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow person order; index 6 is the elided first person, used only before a
    ''' vowel. The tabs inside the strings line the verb column up.
    ''' </summary>
    Private pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to five characters so the red highlight below can select a fixed
        ' width; for "peler" the stem "p" gives "pèle  ".
        Dim terminaison() As String = {"èle  ", "èles ", "èle  ", "elons", "elez ", "èlent"}
        Dim conj As String = ""

        For indice As Integer = 0 To 5
            ' Only the first person is elided: for "écarteler", premiereL is "é", so the line
            ' reads "j'" then "écartèle  " instead of "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            Else
                conj = conj & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        'Mise en rouge de l'extrémité des verbes
        Dim indice2 As Integer = 1
        While indice2 <> 0
            ' InStr is 1-based and starts one past the previous line feed, so each pass finds the
            ' next line end; 0 means no more lines and ends the loop.
            indice2 = InStr(indice2 + 1, Conjugaison.Text, vbLf)
            If indice2 = 0 Then Exit While
            ' With the line feed at 1-based position p, a 0-based start of p-6 and length 5 cover
            ' the five characters just before it, which is the padded ending; this counts each
            ' line end as a single character in the box text.
            Conjugaison.Select(indice2 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Imperfect endings are padded to seven characters, matching the Select width of 7 below.
        Dim terminaison() As String = {"elais  ", "elais  ", "elait  ", "elions ", "eliez  ", "elaient"}
        Dim conj As String = ""

        For indice As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            Else
                conj = conj & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        'Mise en rouge de l'extrémité des verbes
        Dim indice2 As Integer = 1
        While indice2 <> 0
            indice2 = InStr(indice2 + 1, Conjugaison.Text, vbLf)
            If indice2 = 0 Then Exit While
            Conjugaison.Select(indice2 - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Future endings are padded to seven characters as well, so the highlight uses the same
        ' offset as the imperfect.
        Dim terminaison() As String = {"èlerai ", "èleras ", "èlera  ", "èlerons", "èlerez ", "èleront"}
        Dim conj As String = ""

        For indice As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            Else
                conj = conj & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        'Mise en rouge de l'extrémité des verbes
        Dim indice2 As Integer = 1
        While indice2 <> 0
            indice2 = InStr(indice2 + 1, Conjugaison.Text, vbLf)
            If indice2 = 0 Then Exit While
            Conjugaison.Select(indice2 - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only the tu, nous and vous forms and no pronoun; its endings use the
        ' five-character width of the present.
        Dim terminaison() As String = {"èle  ", "elons", "elez "}
        Dim conj As String = ""

        For indice As Integer = 0 To 2
            conj = conj & radical.Text & terminaison(indice) & vbNewLine
        Next

        Conjugaison.Text = conj
        'Mise en rouge de l'extrémité des verbes
        Dim indice2 As Integer = 1
        While indice2 <> 0
            indice2 = InStr(indice2 + 1, Conjugaison.Text, vbLf)
            If indice2 = 0 Then Exit While
            Conjugaison.Select(indice2 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Passé simple endings are padded to seven characters, the width of "elèrent".
        Dim terminaison() As String = {"elai   ", "elas   ", "ela    ", "elâmes ", "elâtes ", "elèrent"}
        Dim conj As String = ""

        For indice As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            Else
                conj = conj & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        'Mise en rouge de l'extrémité des verbes
        Dim indice2 As Integer = 1
        While indice2 <> 0
            indice2 = InStr(indice2 + 1, Conjugaison.Text, vbLf)
            If indice2 = 0 Then Exit While
            Conjugaison.Select(indice2 - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Present forms of avoir, each followed by a space that separates it from the participle
        ' and is included in the blue selection.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim conj As String = ""

        ' This local array hides the field; the first person is always "j'" here because each
        ' auxiliary form begins with a vowel.
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        For indice As Integer = 0 To 5
            conj = conj & pronom(indice) & vbTab & terminaison(indice) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = conj

        'Mise en bleu de l'auxilaire
        Dim indice2 As Integer = 1
        Dim longueurAux As Integer
        For i As Integer = 0 To 5
            ' Each search starts one past the previous hit, so the i-th auxiliary is looked for
            ' after the one found on the line before.
            indice2 = InStr(indice2 + 1, Conjugaison.Text, terminaison(i))
            longueurAux = terminaison(i).Length
            ' Subtracting 1 turns InStr's 1-based position into the box's 0-based selection start.
            Conjugaison.Select(indice2 - 1, longueurAux)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir, giving the plus-que-parfait; the trailing spaces work as in the
        ' passé composé.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim conj As String = ""

        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        For indice As Integer = 0 To 5
            conj = conj & pronom(indice) & vbTab & terminaison(indice) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = conj

        'Mise en bleu de l'auxilaire
        Dim indice2 As Integer = 1
        Dim longueurAux As Integer
        For i As Integer = 0 To 5
            indice2 = InStr(indice2 + 1, Conjugaison.Text, terminaison(i))
            longueurAux = terminaison(i).Length
            Conjugaison.Select(indice2 - 1, longueurAux)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir, giving the passé antérieur.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim conj As String = ""

        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        For indice As Integer = 0 To 5
            conj = conj & pronom(indice) & vbTab & terminaison(indice) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = conj

        'Mise en bleu de l'auxilaire
        Dim indice2 As Integer = 1
        Dim longueurAux As Integer
        For i As Integer = 0 To 5
            indice2 = InStr(indice2 + 1, Conjugaison.Text, terminaison(i))
            longueurAux = terminaison(i).Length
            Conjugaison.Select(indice2 - 1, longueurAux)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir, giving the futur antérieur.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim conj As String = ""

        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        For indice As Integer = 0 To 5
            conj = conj & pronom(indice) & vbTab & terminaison(indice) & participe.Text & vbNewLine
        Next

        Conjugaison.Text = conj

        'Mise en bleu de l'auxilaire
        Dim indice2 As Integer = 1
        Dim longueurAux As Integer
        For i As Integer = 0 To 5
            indice2 = InStr(indice2 + 1, Conjugaison.Text, terminaison(i))
            longueurAux = terminaison(i).Length
            Conjugaison.Select(indice2 - 1, longueurAux)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Trim removes the spaces around the list items so the length arithmetic below works on
        ' the bare infinitive.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        ' Cuts the last four letters, taken to be "eler": "peler" gives the stem "p", and the
        ' participle then becomes "pelé".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "elé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, not only on first display. Returning to
    ''' this window reloads ModulePremierGroupe.AconjuguerG1 only when it has changed since the last
    ''' load, so a verb picked in the list is kept.
    ''' </summary>
    Private Sub PremierGroupeElerExceptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ModulePremierGroupe.AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModulePremierGroupe.AconjuguerG1
        infinitif.Text = ModulePremierGroupe.AconjuguerG1
        ' Same derivation as in the list handler, so both ways of choosing a verb leave radical,
        ' participe and premiereL in the same state.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "elé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
