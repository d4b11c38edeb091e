''' <summary>
''' Builds a French conjugation table for one verb in the Conjugaison RichTextBox, one tense per
''' button, and colours part of each line: the ending in red for simple tenses and the auxiliary in
''' blue for compound tenses. The verb comes either from ModuleTroisiemeGroupe.Aconjuguer when the
''' form is activated or from a choice in the Verbes list. Both paths fill infinitif, radical,
''' participe and premiereL, and every tense handler reads these. Each handler rewrites
''' Conjugaison.Text completely before colouring, so the colours always apply to the table it has
''' just written.
''' </summary>
Public Class TroisiemeLire
    ''' <summary>
    ''' First character of the infinitive. When it is a, e, i, o, u or é, the first-person line of
    ''' the simple tenses uses the elided "j' " instead of "je ".
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer loaded by the Activated handler, kept so a
    ''' new value can be told apart from one already shown.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 are the six persons, padded with tabs so the verb forms line up. Index 6 is
    ''' the elided first person and is reached only through the vowel test, because the simple-tense
    ''' loops stop at Length - 2.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    'Conjugaison au présent et mise en rouge des terminaisons.
    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles _
     present.Click
        ' Endings are padded with spaces to five characters, so a fixed-width selection counted
        ' back from each line break covers the whole ending on every line.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
        Dim l As String = ""
        Dim position As Integer = 1
        For i = 0 To pronom.Length - 2
            'traitement devant une voyelle
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                l += pronom(6) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            Else
                l += pronom(i) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = l
        'Sélection des terminaisons à mettre en rouge.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, ControlChars.Lf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    'Conjugaison à l'imparfait et mise en rouge des terminaisons.
    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles _
     imparfait.Click
        ' Imparfait endings are padded to seven characters, the length of "isaient", so a single
        ' selection width fits every line.
        Dim terminaison() As String = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Dim l As String = ""
        Dim position As Integer = 1
        For i = 0 To pronom.Length - 2
            'traitement devant une voyelle
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                l += pronom(6) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            Else
                l += pronom(i) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = l
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, ControlChars.Lf)
            If position = 0 Then Exit While
            ' Uses the same line-feed arithmetic as the present tense, widened to seven
            ' characters: position - 8 is the first character of the ending.
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    'Conjugaison au futur et mise en rouge des terminaisons.
    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles _
     futur.Click
        ' Future endings are five characters wide, like the present, so the offset of 6 and the
        ' length of 5 apply unchanged.
        Dim terminaison() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim l As String = ""
        Dim position As Integer = 1
        For i = 0 To pronom.Length - 2
            'traitement devant une voyelle
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                l += pronom(6) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            Else
                l += pronom(i) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = l
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, ControlChars.Lf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    'Conjugaison à l'impératif et mise en rouge des terminaisons.
    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles _
     imperatif.Click
        ' Only three persons are written, with no pronoun, so each line is just the radical plus a
        ' padded ending, and the red selection still covers the last five characters of each line.
        Dim terminaison() As String = {"is   ", "isons", "isez "}
        Dim l As String = ""
        Dim position As Integer = 1
        For i = 0 To terminaison.Length - 1
            l += radical.Text + terminaison(i) + ControlChars.NewLine
        Next
        Conjugaison.Text = l
        'Sélection des terminaisons à mettre en rouge.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, ControlChars.Lf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ' Passé simple 
    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles _
      PasseSimple.Click
        ' Endings are padded to five characters, the length of "urent". The lines are built on the
        ' full radical text.
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim Rad As String = ""
        Dim l As String = "", m As String = ""
        Dim position As Integer = 1
        Rad = radical.Text.Substring(0, Len(radical.Text) - 1)
        'Conjugaison proprement dite 
        For i = 0 To pronom.Length - 2
            'traitement devant une voyelle
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                l += pronom(6) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            Else
                l += pronom(i) + vbTab + radical.Text + terminaison(i) + ControlChars.NewLine
            End If
        Next
        Conjugaison.Text = l
        'Sélection des terminaisons à mettre en rouge.
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, ControlChars.Lf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles _
     PasseCompose.Click
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list hides the class field. It begins with "j' " for every verb because each
        ' auxiliary used by the compound tenses starts with a vowel, so no vowel test is needed.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As String = ""
        Dim position As Integer = 1
        Dim ind As Integer
        ' On écrit le modèle de conjugaison
        For i = 0 To pronom.Length - 1
            ' Each line is the pronoun, a tab, the auxiliary with its trailing space, then the
            ' text of the participe box.
            l += pronom(i) + vbTab + terminaison(i) + participe.Text + ControlChars.NewLine
        Next
        Conjugaison.Text = l
        ' On met l'auxiliaire en bleu de sorte qu'on le repère facilement sur la fiche
        For i = 0 To terminaison.Length - 1
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            ind = terminaison(i).Length
            Conjugaison.Select(position - 1, ind)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    'Conjugaison au plus-que-parfait et mise en bleu de l'auxiliaire.
    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles _
     PlusParfait.Click
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As String = ""
        Dim position As Integer = 1
        Dim ind As Integer
        ' On écrit le modèle de conjugaison
        For i = 0 To pronom.Length - 1
            l += pronom(i) + vbTab + terminaison(i) + participe.Text + ControlChars.NewLine
        Next
        Conjugaison.Text = l
        ' On met l'auxiliaire en bleu
        For i = 0 To terminaison.Length - 1
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            ind = terminaison(i).Length
            Conjugaison.Select(position - 1, ind)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    'Conjugaison au passé antérieur et mise en bleu de l'auxiliaire.
    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles _
     PasseAnterieur.Click
        ' The auxiliary is avoir in the passé simple. The table is built and coloured the same way
        ' as the other compound tenses.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As String = ""
        Dim position As Integer = 1
        Dim ind As Integer
        For i = 0 To pronom.Length - 1
            l += pronom(i) + vbTab + terminaison(i) + participe.Text + ControlChars.NewLine
        Next
        Conjugaison.Text = l
        For i = 0 To terminaison.Length - 1
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            ind = terminaison(i).Length
            Conjugaison.Select(position - 1, ind)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles _
     FuturAnterieur.Click
        ' The auxiliary is avoir in the future. It is searched and coloured in blue line by line,
        ' like the other compound tenses.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As String = ""
        Dim position As Integer = 1
        Dim ind As Integer
        For i = 0 To pronom.Length - 1
            l += pronom(i) + vbTab + terminaison(i) + participe.Text + ControlChars.NewLine
        Next
        Conjugaison.Text = l
        For i = 0 To terminaison.Length - 1
            position = InStr(position + 1, Conjugaison.Text, terminaison(i))
            ind = terminaison(i).Length
            Conjugaison.Select(position - 1, ind)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As System.Object, e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Fills the same controls as the Activated handler, so the tense buttons work on the
        ' chosen verb.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters of the infinitive: "valoir" gives the radical "val" and
        ' the participle "valu". An infinitive shorter than three characters makes Substring
        ' throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "u"
        ' Only the first character is kept, and it is compared case-sensitively with the lowercase
        ' vowels in the tense handlers.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    Private Sub TroisiemeLire_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Activated runs each time the form regains focus, so ModuleTroisiemeGroupe.Aconjuguer is
        ' loaded only when it has changed since the last load, so a verb picked in Verbes is kept.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' The radical, participle and first letter are derived the same way as in
        ' Verbes_SelectedIndexChanged.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
