''' <summary>
''' Conjugates a verb of the croire kind on a Windows Forms form and shows the result in the
''' Conjugaison rich text box. When the form is activated, the radical, the past participle and the
''' first letter are derived from Aconjuguer. Each tense button then reads them back from the
''' radical and participe controls and the premiereL field. Simple tenses join pronoun, tab, radical
''' and a fixed-width ending on each line, then color each ending red by counting back from each
''' line feed. Compound tenses join pronoun, an avoir form and the participle, then color each avoir
''' form blue, so the Activated handler must have run before any button is used.
''' </summary>
Public Class TroisiemeCroire
    'Verbe : croire
    Dim premiereL As String  'Variable premiere lettre du verbe
    ''' <summary>
    ''' Entries 0 to 5 are the six persons, padded with tabs so the columns line up; entry 6 is the
    ''' elided "j' " used in place of entry 0 when the verb starts with a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
                              "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    'Indicatif : Présent
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to five characters so the coloring loop below can select a fixed
        ' width; changing an ending's length means changing the offsets in the Select call too.
        Dim terminaisons() As String = {"ois  ", "ois  ", "oit  ", "oyons", "oyez ", "oient"}
        Dim resultat As String = ""

        ' The elision test applies only to the first person (i = 0). For "accroire" premiereL is
        ' "a", so line one starts with "j' " instead of "je ".
        For i = 0 To 5
            'a, e, i, o, u, é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                resultat = resultat + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        ' Walks every line feed in the text; the last line also ends in one, so the loop colors
        ' six endings and stops when InStr returns 0.
        Dim position As Integer = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit While
            End If
            ' InStr is 1-based and Select is 0-based, and the offsets assume each line ends in a
            ' single LF in Conjugaison.Text. Example: the first line is "je " plus three tabs,
            ' then "cr" and "ois  ", which puts the LF at position 14, so Select(8, 5) covers "ois
            ' ".
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    'Indicatif : Imparfait
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are seven characters wide, hence Select(position - 8, 7) below.
        Dim terminaisons() As String = {"oyais  ", "oyais  ", "oyait  ", "oyions ", "oyiez  ", "oyaient"}
        Dim resultat As String = ""

        For i = 0 To 5
            'a, e, i, o, u, é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                resultat = resultat + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit While
            End If
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    'Indicatif : Futur
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings are six characters wide, matched by Select(position - 7, 6).
        Dim terminaisons() As String = {"oirai ", "oiras ", "oira  ", "oirons", "oirez ", "oiront"}
        Dim resultat As String = ""

        For i = 0 To 5
            'a, e, i, o, u, é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                resultat = resultat + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit While
            End If
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    'Mode : impératif
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three persons and no pronoun, so each line is just the radical plus a
        ' five-character ending, colored with the present's offsets.
        Dim terminaisons() As String = {"ois  ", "oyons", "oyez "}
        Dim resultat As String = ""
        For i = 0 To 2
            resultat = resultat + radical.Text + terminaisons(i) + vbCrLf
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit While
            End If
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    'Indicatif : Passé simple
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Five-character endings, so the present's offsets work unchanged.
        Dim terminaisons() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim resultat As String = ""
        For i = 0 To 5
            'a, e, i, o, u, é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or
                premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                resultat = resultat + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit While
            End If
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    'Indicatif : Passé composé
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim auxiliaireAvoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' A local list with "j' " first: every avoir form starts with a vowel, so the first person
        ' is always elided and premiereL is not consulted.
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat + pronoms(i) + vbTab + auxiliaireAvoir(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        Dim longueur As Integer
        For j = 0 To 5
            ' Each search starts one past the previous match. This is why the repeated
            ' second-person form is found on line two rather than again on line one. The position
            ' - 1 turns the 1-based result into a Select start, and the blue highlight includes
            ' the trailing space.
            position = InStr(position + 1, Conjugaison.Text, auxiliaireAvoir(j))
            longueur = auxiliaireAvoir(j).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    'Indicatif : Plus que parfait
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Imperfect of avoir; the building and highlighting steps are the same as in the passé
        ' composé.
        Dim auxiliaireAvoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat + pronoms(i) + vbTab + auxiliaireAvoir(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        Dim longueur As Integer
        For j = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, auxiliaireAvoir(j))
            longueur = auxiliaireAvoir(j).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    'Indicatif : Passé antérieur
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of avoir; "eus " occurs twice, which the advancing search start handles.
        Dim auxiliaireAvoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat + pronoms(i) + vbTab + auxiliaireAvoir(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        Dim longueur As Integer
        For j = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, auxiliaireAvoir(j))
            longueur = auxiliaireAvoir(j).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    'Indicatif : Futur antérieur
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future of avoir, joined with the same participle.
        Dim auxiliaireAvoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat + pronoms(i) + vbTab + auxiliaireAvoir(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = resultat
        Dim position As Integer = 1
        Dim longueur As Integer
        For j = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, auxiliaireAvoir(j))
            longueur = auxiliaireAvoir(j).Length
            Conjugaison.Select(position - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    ''' <summary>
    ''' Runs on every activation, so the fields are refreshed from Aconjuguer each time the form
    ''' gets focus. Before it runs, premiereL is Nothing and every vowel test in the buttons is
    ''' false.
    ''' </summary>
    Private Sub TroisiemeCroire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        infinitif.Text = Aconjuguer
        ' Drops the last four characters: "croire" gives the radical "cr" and the participle
        ' "cru". A text shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        ' Takes the first character as typed, so only lowercase a, e, i, o, u or é triggers the
        ' elided "j' ".
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
End Class
