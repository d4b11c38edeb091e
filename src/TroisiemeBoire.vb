''' <summary>
''' Builds French conjugation tables for the verb held in infinitif, writes them into the
''' Conjugaison rich text box and colours the part that changes from row to row. A verb arrives
''' either from ModuleTroisiemeGroupe.Aconjuguer when the form is activated or from the Verbes list.
''' Both paths set infinitif, radical, participe and premiereL, which every tense handler then
''' reads, so a verb must be loaded before a tense button gives a meaningful table. Simple tenses
''' add a padded ending to radical and colour it red by counting back from each line feed. Compound
''' tenses put an auxiliary form before participe and colour it blue by searching the text.
''' </summary>
Public Class TroisiemeBoire
    ''' <summary>
    ''' First character of the infinitive; when it is one of the vowels tested in the handlers, the
    ''' first-person row uses the elided pronoun instead of the full one. The comparison is
    ''' case-sensitive, so an uppercase letter never triggers elision.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, kept so a repeated activation with
    ''' the same value leaves the fields alone.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order; index 6 is the elided form used only in place
    ''' of index 0. The tabs and spaces pad the pronouns so the verb column lines up.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim ter(5), texte As String
        ' Every ending is padded with trailing spaces to exactly 6 characters, for example "ois
        ' ", so each line ends with a tail of fixed length; the colouring loop below depends on
        ' that width.
        ter(0) = "ois   " : ter(1) = "ois   " : ter(2) = "oit   " : ter(4) = "uvez  " : ter(3) = "uvons " : ter(5) = "oivent"
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            ' Elision applies to the first row only; every other row takes pronom(i) unchanged.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ter(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & ter(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        Dim x As Integer = 1
        Do While x <> 0
            ' InStr is 1-based and returns the position of the next line feed, or 0 once the last
            ' one is passed, which ends the loop. The rich text box holds only vbLf between lines,
            ' so the 6-character ending sits at zero-based positions x-7 through x-2, which is why
            ' Select(x - 7, 6) covers it. For example, a line feed at position 30 selects indexes
            ' 23 to 28.
            x = InStr(x + 1, Conjugaison.Text, vbLf)
            If x = 0 Then
                Exit Do
            End If
            Conjugaison.Select(x - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim ter(5), texte As String
        ' Imperfect endings are padded to 7 characters, so the colouring below steps back 8 and
        ' selects 7.
        ter(0) = "uvais  " : ter(1) = "uvais  " : ter(2) = "uvait  " : ter(3) = "uvions " : ter(4) = "uviez  " : ter(5) = "uvaient"
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ter(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & ter(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        Dim x As Integer = 1
        Do While x <> 0
            x = InStr(x + 1, Conjugaison.Text, vbLf)
            If x = 0 Then
                Exit Do
            End If
            Conjugaison.Select(x - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim ter(5), texte As String
        ' Future endings are 6 characters wide, the same width as the present, so the selection
        ' arithmetic is the same.
        ter(0) = "oirai " : ter(1) = "oiras " : ter(2) = "oira  " : ter(3) = "oirons" : ter(4) = "oirez " : ter(5) = "oiront"
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ter(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & ter(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        Dim x As Integer = 1
        Do While x <> 0
            x = InStr(x + 1, Conjugaison.Text, vbLf)
            If x = 0 Then
                Exit Do
            End If
            Conjugaison.Select(x - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim ter(2), texte As String
        ' Only three rows, with no pronoun, and endings padded to 5 characters, so the selection
        ' below uses x - 6 and a length of 5.
        ter(0) = "ois  " : ter(1) = "uvons" : ter(2) = "uvez "
        Dim i As Integer
        texte = ""
        For i = 0 To 2
            texte = texte & radical.Text & ter(i) & vbCrLf
        Next i
        Conjugaison.Text = texte
        Dim x As Integer = 1
        Do While x <> 0
            x = InStr(x + 1, Conjugaison.Text, vbLf)
            If x = 0 Then
                Exit Do
            End If
            Conjugaison.Select(x - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim ter(5), texte, rad As String
        ' Endings are 5 characters wide, matching Select(x - 6, 5) below.
        ter(0) = "us   " : ter(1) = "us   " : ter(2) = "ut   " : ter(3) = "ûmes " : ter(4) = "ûtes " : ter(5) = "urent"
        rad = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim i As Integer
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ter(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & ter(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        Dim x As Integer = 1
        Do While x <> 0
            x = InStr(x + 1, Conjugaison.Text, vbLf)
            If x = 0 Then
                Exit Do
            End If
            Conjugaison.Select(x - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim ter(5), texte As String
        ' The auxiliary always starts with a vowel, so index 0 is already the elided pronoun and
        ' premiereL is not consulted.
        Dim pronom2() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        ' Each auxiliary keeps a trailing space to separate it from the participle. The lengths
        ' differ, so the colouring below finds each form by searching rather than by counting back
        ' from a line end.
        ter(0) = "ai " : ter(1) = "as " : ter(2) = "a " : ter(4) = "avez " : ter(3) = "avons " : ter(5) = "ont "
        Dim i, debut, [long] As Integer, param As String
        texte = ""
        For i = 0 To 5
            texte = texte & pronom2(i) & vbTab & ter(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        debut = 1
        For i = 0 To 5
            ' Each search starts just after the previous hit, so matches move forward row by row.
            ' A form repeated in two rows is still found twice: in the pluperfect, ter(0) and
            ' ter(1) are both "avais ", and the second search starts past the first row's match,
            ' so it lands on row two.
            debut = InStr(debut + 1, Conjugaison.Text, ter(i))
            param = ter(i)
            [long] = param.Length
            ' InStr positions are 1-based while Select takes a zero-based start, hence debut - 1;
            ' the length is that of the auxiliary including its trailing space.
            Conjugaison.Select(debut - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim ter(5), texte As String
        Dim pronom2() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        ' Same search-and-colour scheme as the passé composé, using imperfect forms of the
        ' auxiliary.
        ter(0) = "avais " : ter(1) = "avais " : ter(2) = "avait " : ter(4) = "aviez " : ter(3) = "avions " : ter(5) = "avaient "
        Dim i, debut, [long] As Integer, param As String
        texte = ""
        For i = 0 To 5
            texte = texte & pronom2(i) & vbTab & ter(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        debut = 1
        For i = 0 To 5
            debut = InStr(debut + 1, Conjugaison.Text, ter(i))
            param = ter(i)
            [long] = param.Length
            Conjugaison.Select(debut - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim ter(5), texte As String
        Dim pronom2() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        ' Same scheme, using past-simple forms of the auxiliary.
        ter(0) = "eus " : ter(1) = "eus " : ter(2) = "eut " : ter(4) = "eûtes " : ter(3) = "eûmes " : ter(5) = "eurent "
        Dim i, debut, [long] As Integer, param As String
        texte = ""
        For i = 0 To 5
            texte = texte & pronom2(i) & vbTab & ter(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        debut = 1
        For i = 0 To 5
            debut = InStr(debut + 1, Conjugaison.Text, ter(i))
            param = ter(i)
            [long] = param.Length
            Conjugaison.Select(debut - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim ter(5), texte As String
        Dim pronom2() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        ' Same scheme, using future forms of the auxiliary.
        ter(0) = "aurai " : ter(1) = "auras " : ter(2) = "aura " : ter(4) = "aurez " : ter(3) = "aurons " : ter(5) = "auront "
        Dim i, debut, [long] As Integer, param As String
        texte = ""
        For i = 0 To 5
            texte = texte & pronom2(i) & vbTab & ter(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        debut = 1
        For i = 0 To 5
            debut = InStr(debut + 1, Conjugaison.Text, ter(i))
            param = ter(i)
            [long] = param.Length
            Conjugaison.Select(debut - 1, [long])
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical is the infinitive minus its last four characters, so an 8-character
        ' infinitive leaves a 4-character radical. An infinitive shorter than four characters
        ' would make Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The past participle is the radical plus "u"; the compound tenses append it unchanged.
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    Private Sub TroisiemeBoire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation, but the fields are only reset to Aconjuguer when its value
        ' has changed, so a verb picked from the list is kept when returning to the form.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The new value is stored first, so the next activation with the same Aconjuguer exits at
        ' the check above.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as the list handler: drop four characters for the radical, add "u" for
        ' the participle and take the first character for the elision test.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
