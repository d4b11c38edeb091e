''' <summary>
''' Conjugates verbs on the pattern of bouillir into the rich text box Conjugaison, writing one line
''' per person and then coloring the part that changes. A verb comes either from the Verbes list or,
''' when the form is activated, from ModuleTroisiemeGroupe.Aconjuguer. Both paths fill radical,
''' participe and the field premiereL, which every tense handler then reads, so a verb must be
''' loaded before a tense button gives a useful result. Simple tenses add padded endings to radical
''' and color them red by a fixed width. Compound tenses put an auxiliary form before participe and
''' color that form blue by searching for it.
''' </summary>
Public Class TroisiemeBouillir
    ''' <summary>
    ''' First character of the infinitive; the simple tenses test it to choose the elided
    ''' first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that was applied, compared on each
    ''' activation.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 holds the elided "j'" form used only for the first person before a vowel; the tabs
    ''' and padding keep the verb column aligned.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded to six characters, so the coloring loop below can select a fixed
        ' width just before every line break.
        Dim terminaison() As String = {"s     ", "s     ", "t     ", "illons", "illez ", "illent"}
        Dim texte As String = ""
        For i = 0 To 5
            ' Only the first-person line (i = 0) can switch to pronom(6), and only for a verb
            ' starting with a, e, i, o, u or é.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                texte = texte + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' mise en couleur
        Dim depart As Integer
        depart = 1
        Do While depart <> 0
            ' RichTextBox stores each vbCrLf as a lone LF, so InStr returns the 1-based position
            ' of the LF that ends a line. For "bouillir" the first line is "je", three tabs, "bou"
            ' and "s     "; its LF is at 1-based 16, so Select(9, 6) covers indices 9 to 14, the
            ' ending.
            depart = InStr(depart + 1, Conjugaison.Text, vbLf)
            ' Once InStr finds no further LF, every line has been colored.
            If depart = 0 Then Exit Do
            Conjugaison.Select(depart - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim terminaison() As String = {"illais  ", "illais  ", "illait  ", "illions ", "illiez  ", "illaient"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                texte = texte + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' mise en couleur
        Dim depart As Integer
        depart = 1
        Do While depart <> 0
            depart = InStr(depart + 1, Conjugaison.Text, vbLf)
            If depart = 0 Then Exit Do
            ' Imparfait endings are padded to eight characters, so eight characters are selected
            ' before each LF.
            Conjugaison.Select(depart - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaison() As String = {"illirai ", "illiras ", "illira  ", "illirons", "illirez ", "illiront"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                texte = texte + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' mise en couleur
        Dim depart As Integer
        depart = 1
        Do While depart <> 0
            depart = InStr(depart + 1, Conjugaison.Text, vbLf)
            If depart = 0 Then Exit Do
            ' Futur endings are also eight characters wide, so the same offset of 9 applies.
            Conjugaison.Select(depart - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has three persons and no pronouns, so each line is just radical plus
        ' ending.
        Dim terminaison() As String = {"s     ", "illons", "illez "}
        Dim texte As String = ""
        For i = 0 To 2
            texte = texte + radical.Text + terminaison(i) + vbCrLf
        Next
        Conjugaison.Text = texte
        ' mise en couleur
        Dim depart As Integer
        depart = 1
        Do While depart <> 0
            depart = InStr(depart + 1, Conjugaison.Text, vbLf)
            If depart = 0 Then Exit Do
            Conjugaison.Select(depart - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaison() As String = {"illis   ", "illis   ", "illit   ", "illîmes ", "illîtes ", "illirent"}
        Dim texte As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                texte = texte + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' mise en couleur
        Dim depart As Integer
        depart = 1
        Do While depart <> 0
            depart = InStr(depart + 1, Conjugaison.Text, vbLf)
            If depart = 0 Then Exit Do
            ' Passé simple endings are padded to eight characters as well.
            Conjugaison.Select(depart - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field; its first entry is already elided because every
        ' auxiliary form in the compound tenses begins with a vowel.
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String = ""
        For i = 0 To 5
            ' Compound lines put the auxiliary before the past participle, e.g. "j'", tabs, "ai "
            ' and "bouilli".
            texte = texte + pronom(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next
        Dim depart As Integer
        Conjugaison.Text = texte
        ' mise en couleur
        Dim longeur As Integer
        depart = 1
        For i = 0 To 5
            ' Each search starts just after the previous match, so the six auxiliary forms are
            ' found in line order. Their lengths differ, so each selection uses the form's own
            ' length, and depart - 1 turns InStr's 1-based result into the 0-based start that
            ' Select expects.
            depart = InStr(depart + 1, Conjugaison.Text, terminaison(i))
            longeur = terminaison(i).Length
            Conjugaison.Select(depart - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte + pronom(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next
        Dim depart As Integer
        Conjugaison.Text = texte
        ' mise en couleur
        Dim longeur As Integer
        depart = 1
        For i = 0 To 5
            ' Same search-based coloring as the passé composé, using the avoir imparfait forms.
            depart = InStr(depart + 1, Conjugaison.Text, terminaison(i))
            longeur = terminaison(i).Length
            Conjugaison.Select(depart - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte + pronom(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next
        Dim depart As Integer
        Conjugaison.Text = texte
        ' mise en couleur
        Dim longeur As Integer
        depart = 1
        For i = 0 To 5
            ' Same search-based coloring, using the avoir passé simple forms.
            depart = InStr(depart + 1, Conjugaison.Text, terminaison(i))
            longeur = terminaison(i).Length
            Conjugaison.Select(depart - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte + pronom(i) + vbTab + terminaison(i) + participe.Text + vbCrLf
        Next
        Dim depart As Integer
        Conjugaison.Text = texte
        ' mise en couleur
        Dim longeur As Integer
        depart = 1
        For i = 0 To 5
            ' Same search-based coloring, using the avoir futur forms.
            depart = InStr(depart + 1, Conjugaison.Text, terminaison(i))
            longeur = terminaison(i).Length
            Conjugaison.Select(depart - 1, longeur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' A list selection overrides whatever verb was last loaded from ModuleTroisiemeGroupe.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last five characters, e.g. "bouillir" (8 letters) gives "bou". An infinitive
        ' shorter than five characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' The participle rebuilds the dropped part, so "bou" becomes "bouilli".
        participe.Text = radical.Text + "illi"
        ' Taking the first character requires a non-empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeBouillir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the window regains focus, so the value from
        ' ModuleTroisiemeGroupe is applied only when it has changed, keeping any verb picked in the
        ' list.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The new value is stored first, so later activations with the same value return at the
        ' check above.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged: remove five characters for radical,
        ' then add "illi" for the participle.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text + "illi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
