''' <summary>
''' Shows the conjugation of a verb in the Conjugaison box, one click handler per tense. Simple
''' tenses print the pronoun, the radical and an ending, and color the ending red. Compound tenses
''' print the pronoun, an auxiliary and the participle, and color the auxiliary blue. The verb is
''' loaded either on activation from ModuleTroisiemeGroupe.Aconjuguer or from the Verbes list. Both
''' paths set radical.Text, participe.Text and premiereL, and every tense handler reads those values
''' as they were last set. Each handler assigns the whole text first and then colors spans by
''' searching that text, so the coloring depends on the exact strings built just before.
''' </summary>
Public Class TroisiemeVaincre
    ''' <summary>
    ''' First character of the infinitive, set by both verb loaders. Before any verb is loaded it is
    ''' Nothing, which equals none of the vowels, so the handlers print "je".
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Shorter pronouns carry more tabs so that the verb column starts at a similar place. Index 6
    ''' holds the elided form and is used only for the first-person row.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim terminaison(5) As String
        Dim texte As String
        ' Each ending is padded with spaces to exactly five characters. The red span below is five
        ' characters wide, so a longer or shorter ending would shift the coloring.
        terminaison(0) = "cs" & Microsoft.VisualBasic.Space(3)
        terminaison(1) = "cs" & Microsoft.VisualBasic.Space(3)
        terminaison(2) = "c" & Microsoft.VisualBasic.Space(4)
        terminaison(3) = "quons"
        terminaison(4) = "quez "
        terminaison(5) = "quent"
        texte = ""
        For i = 0 To 5
            ' The elision test applies only to the first row and is case-sensitive, so an
            ' infinitive starting with "A" or "É" still gets "je". For example, "vaincre" starts
            ' with "v", so the row reads "je" followed by "vaincs".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        'La procedure du souligné
        i = 1
        ' InStr returns the 1-based position of the next line feed, or 0 when none is left, which
        ' ends the loop. Starting each search at i + 1 moves past the line feed just found.
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' For a line feed at 1-based position i, the 0-based indices i - 6 to i - 2 are the
            ' five characters just before it. When a line ends with a bare line feed, those
            ' characters are the padded ending.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim terminaison(5) As String
        Dim texte As String
        ' Imperfect endings are padded to seven characters, matching the Select(i - 8, 7) span
        ' below.
        terminaison(0) = "quais" & Microsoft.VisualBasic.Space(2)
        terminaison(1) = "quais" & Microsoft.VisualBasic.Space(2)
        terminaison(2) = "quait" & Microsoft.VisualBasic.Space(2)
        terminaison(3) = "quions "
        terminaison(4) = "quiez" & Microsoft.VisualBasic.Space(2)
        terminaison(5) = "quaient"
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        ' La procedure du souligné
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' This is the same arithmetic as in the present tense, widened to seven: the span
            ' covers 0-based indices i - 8 to i - 2.
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim terminaison(5) As String
        Dim texte As String
        ' Future endings are padded back to five characters, so the five-character span from the
        ' present tense is reused.
        terminaison(0) = "crai" & Microsoft.VisualBasic.Space(1)
        terminaison(1) = "cras" & Microsoft.VisualBasic.Space(1)
        terminaison(2) = "cra" & Microsoft.VisualBasic.Space(2)
        terminaison(3) = "crons"
        terminaison(4) = "crez" & Microsoft.VisualBasic.Space(1)
        terminaison(5) = "cront"
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        'La procedure du souligné
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim terminaison(2) As String
        Dim texte As String
        ' The imperative has three rows and no pronoun, so premiereL is not consulted. Each row is
        ' the radical plus a five-character ending.
        terminaison(0) = "cs" & Microsoft.VisualBasic.Space(3)
        terminaison(1) = "quons"
        terminaison(2) = "quez "
        texte = ""
        For i = 0 To 2
            texte = texte & radical.Text & terminaison(i) & vbCrLf
        Next i
        Conjugaison.Text = texte
        'La procedure du souligné
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim terminaison(5) As String
        Dim texte As String
        Dim radical2 As String
        ' Passé simple endings are padded to seven characters for the Select(i - 8, 7) span. The
        ' rows are built from radical.Text.
        terminaison(0) = "quis" & Microsoft.VisualBasic.Space(3)
        terminaison(1) = "quis" & Microsoft.VisualBasic.Space(3)
        terminaison(2) = "quit" & Microsoft.VisualBasic.Space(3)
        terminaison(3) = "quîmes" & Microsoft.VisualBasic.Space(1)
        terminaison(4) = "quîtes" & Microsoft.VisualBasic.Space(1)
        terminaison(5) = "quirent"
        radical2 = radical.Text.Substring(0, Len(radical.Text) - 1)
        texte = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = texte
        ' La procedure du souligné
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles PasseCompose.Click
        Dim i As Integer
        Dim l As Integer
        Dim terminaison(5) As String
        ' The first entry is always "j' " because every auxiliary used by the compound handlers
        ' begins with a vowel. For the same reason, these handlers do not check premiereL.
        Dim pronomCompose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim texte As String
        ' The trailing space belongs to the ending. It separates the auxiliary from the
        ' participle, and it is counted in the colored length.
        terminaison(0) = "ai "
        terminaison(1) = "as "
        terminaison(2) = "a "
        terminaison(3) = "avons "
        terminaison(4) = "avez "
        terminaison(5) = "ont "
        texte = ""
        For i = 0 To 5
            ' Each row is the pronoun, a tab, the auxiliary with its space and then the
            ' participle. For example, "vaincre" gives a participle of "vaincu", so the first row
            ' ends "ai vaincu".
            texte = texte & pronomCompose(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        'On ecrit le souligne
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            l = terminaison(i).Length
            ' InStr is 1-based while Select is 0-based, hence j - 1. For example, a match at
            ' position 6 selects from index 5 for l characters.
            Conjugaison.Select(j - 1, l)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles PlusParfait.Click
        Dim i As Integer
        Dim l As Integer
        Dim terminaison(5) As String
        Dim pronomCompose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim texte As String
        ' "avais " appears in the first two rows. The j + 1 restart makes the second search skip
        ' the first row's match and land on the "tu" row.
        terminaison(0) = "avais "
        terminaison(1) = "avais "
        terminaison(2) = "avait "
        terminaison(3) = "avions "
        terminaison(4) = "aviez "
        terminaison(5) = "avaient "
        texte = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        'On ecrit le souligne
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            l = terminaison(i).Length
            Conjugaison.Select(j - 1, l)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles PasseAnterieur.Click
        Dim i As Integer
        Dim l As Integer
        Dim terminaison(5) As String
        Dim pronomCompose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim texte As String
        ' The three-character auxiliaries and the accented ones are found by exact binary
        ' comparison, so "eûmes " matches only that spelling.
        terminaison(0) = "eus "
        terminaison(1) = "eus "
        terminaison(2) = "eut "
        terminaison(3) = "eûmes "
        terminaison(4) = "eûtes "
        terminaison(5) = "eurent "
        texte = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        'On ecrit le souligne
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            l = terminaison(i).Length
            Conjugaison.Select(j - 1, l)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles FuturAnterieur.Click
        Dim i As Integer
        Dim l As Integer
        Dim terminaison(5) As String
        Dim pronomCompose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim j As Integer
        Dim texte As String
        ' The future perfect uses the future of avoir. Coloring follows the same search-and-select
        ' steps as the other compound tenses.
        terminaison(0) = "aurai "
        terminaison(1) = "auras "
        terminaison(2) = "aura "
        terminaison(3) = "aurons "
        terminaison(4) = "aurez "
        terminaison(5) = "auront "
        texte = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = texte
        'On ecrit le souligne
        j = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), CompareMethod.Binary)
            l = terminaison(i).Length
            Conjugaison.Select(j - 1, l)
            Conjugaison.SelectionColor = Color.Blue
        Next i
    End Sub
    Private Sub radical_Click(sender As System.Object, e As System.EventArgs) Handles radical.Click

    End Sub
    Private Sub Verbes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' The radical drops the last three characters of the infinitive. For example, "vaincre" (7
        ' characters) gives "vain". An infinitive shorter than three characters makes Substring
        ' throw ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is the radical plus "cu", so "vain" becomes "vaincu". The compound-tense
        ' handlers print this text as is.
        participe.Text = radical.Text & "cu"
        ' This stores the first character for the elision test. The handler expects a selected
        ' item, because SelectedItem.ToString on Nothing throws NullReferenceException.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    ''' <summary>
    ''' This runs on every activation, so the verb is reset to ModuleTroisiemeGroupe.Aconjuguer
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeVaincre_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the fields are filled, so the next activation with the same
        ' value exits early at the comparison above.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' These derivations repeat those in Verbes_SelectedIndexChanged. The two must stay in
        ' step, or the same verb would conjugate differently depending on how it was loaded.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "cu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
