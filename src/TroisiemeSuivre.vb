''' <summary>
''' Form that writes a verb's conjugation into the Conjugaison box, one tense per button. The
''' radical is the infinitive without its last three characters (for "suivre", "sui"), and each
''' simple-tense ending puts the "v" back. The participle is the radical plus "vi". Radical,
''' participle and first letter are set either from the Verbes list or on activation from
''' ModuleTroisiemeGroupe.Aconjuguer, and the tense handlers read them, so one of those must have
''' run first. Simple tenses join pronoun, radical and a padded ending on each row and color the
''' ending red; compound tenses join pronoun, an auxiliary form and the participle and color the
''' auxiliary blue.
''' </summary>
Public Class TroisiemeSuivre
    ''' <summary>
    ''' First character of the infinitive; when it is one of the listed lowercase vowels or "é", the
    ''' first-person row uses the elided pronoun pronom(6) instead of pronom(0).
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of ModuleTroisiemeGroupe.Aconjuguer last copied into the labels, compared on each
    ''' activation.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns padded with tabs so the verb column lines up; indexes 0 to 5 follow the six persons
    ''' and index 6, the elided "j'", is used only for the first row.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


#Region "Présent"
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded to four characters so the coloring loop can select a fixed width;
        ' with radical "sui", row 3 reads "nous", tab, tab, "suivons".
        Dim sufixe() As String = {"s   ", "s   ", "t   ", "vons", "vez ", "vent"}
        Dim texte As String
        texte = ""
        ' Builds six rows of pronoun, tab, radical and ending, each closed by vbCrLf; only row 0
        ' can take the elided pronoun.
        Dim i As Integer : For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
                        premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & sufixe(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & sufixe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        'Change la couleur de tous les verbes
        Do While position <> 0
            ' InStr is 1-based and Select is 0-based, so a start of position - 5 with length 4
            ' picks the four characters just before each line feed, where the padded ending sits;
            ' the last row also ends with a line break, so six rows are colored before InStr
            ' returns 0 and the loop exits.
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit Do
            End If
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub
#End Region

#Region "Imparfait"
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings padded to six characters, the width of "vaient", to match Select(position - 7,
        ' 6) below.
        Dim sufixe() As String = {"vais  ", "vais  ", "vait  ", "vions ", "viez  ", "vaient"}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
                        premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & sufixe(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & sufixe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        'Change la couleur de tous les verbes
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit Do
            End If
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub
#End Region

#Region "Futur"
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings padded to five characters, the width of "vront", to match Select(position - 6,
        ' 5) below.
        Dim sufixe() As String = {"vrai ", "vras ", "vra  ", "vrons", "vrez ", "vront"}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
                        premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & sufixe(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & sufixe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        'Change la couleur de tous les verbes
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit Do
            End If
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub
#End Region

#Region "Impératif"
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only three rows, with no pronouns, for the three imperative persons; the endings keep
        ' the four-character padding used by Select(position - 5, 4).
        Dim sufixe() As String = {"s   ", "vons", "vez "}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 2
            texte = texte & radical.Text & sufixe(i) & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        'Change la couleur de tous les verbes
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit Do
            End If
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub
#End Region

#Region "Passé Simple"
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Endings padded to six characters, the width of "virent", to match Select(position - 7,
        ' 6) below.
        Dim sufixe() As String = {"vis   ", "vis   ", "vit   ", "vîmes ", "vîtes ", "virent"}
        Dim introduction As String
        introduction = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
                        premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & sufixe(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & sufixe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        'Change la couleur de tous les verbes
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then
                Exit Do
            End If
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub
#End Region

#Region "Passé composé"
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim sufixe() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Local list shadowing the field: the first row is always "j'" because every auxiliary
        ' form in these tenses starts with a vowel, so premiereL is not consulted.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab,
                                      "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            ' Rows read pronoun, tab, auxiliary form with its trailing space, then the participle,
            ' e.g. "nous", tab, tab, "avons suivi".
            texte = texte & pronom(i) & vbTab & sufixe(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        Dim n As Integer
        Dim j As Integer
        For j = 0 To 5
            ' Each search starts one past the previous match, so the forms are found in row order;
            ' the selection is the match itself, trailing space included, moved from InStr's
            ' 1-based index to Select's 0-based start.
            position = InStr(position + 1, Conjugaison.Text, sufixe(j))
            n = sufixe(j).Length
            Conjugaison.Select(position - 1, n)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub
#End Region

#Region "Plus que Parfait"
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim sufixe() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab,
                                      "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            texte = texte & pronom(i) & vbTab & sufixe(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        Dim n As Integer
        Dim j As Integer
        For j = 0 To 5
            ' The row-order search matters here because "avais " appears in rows 0 and 1: the
            ' second InStr starts past the first match and so lands on row 1.
            position = InStr(position + 1, Conjugaison.Text, sufixe(j))
            n = sufixe(j).Length
            Conjugaison.Select(position - 1, n)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub
#End Region

#Region "Passé Antérieur"
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim sufixe() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab,
                                      "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            texte = texte & pronom(i) & vbTab & sufixe(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        Dim n As Integer
        Dim j As Integer
        For j = 0 To 5
            ' Same row-order search; "eus " occurs in rows 0 and 1 and is found once in each.
            position = InStr(position + 1, Conjugaison.Text, sufixe(j))
            n = sufixe(j).Length
            Conjugaison.Select(position - 1, n)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub
#End Region

#Region "Futur Antérieur"
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim sufixe() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab,
                                      "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim texte As String
        texte = ""
        Dim i As Integer : For i = 0 To 5
            texte = texte & pronom(i) & vbTab & sufixe(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        Dim position As Integer = 1
        Dim n As Integer
        Dim j As Integer
        For j = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, sufixe(j))
            n = sufixe(j).Length
            Conjugaison.Select(position - 1, n)
            Conjugaison.SelectionColor() = Color.Blue
        Next
    End Sub
#End Region

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters: "suivre" (length 6) gives Substring(0, 3) = "sui" and
        ' the participle "suivi"; an infinitive shorter than three characters makes Substring
        ' throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "vi"
        ' The tense handlers compare this only with lowercase vowels and "é", so an infinitive
        ' starting with a capital letter never takes the elided pronoun.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the labels are reset from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since the last load, so a verb
    ''' picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeSuivre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as the Verbes handler, so both paths leave the radical, participle and
        ' premiereL consistent for the tense buttons.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "vi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
