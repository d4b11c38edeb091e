''' <summary>
''' Conjugates a verb by appending fixed endings to a stem and showing one tense at a time in the
''' Conjugaison rich text box. The stem (radical), the participle and premiereL come from the
''' infinitive, either when an item is picked in Verbes or when the form is activated with a new
''' ModuleTroisiemeGroupe.Aconjuguer value. Each tense button then rebuilds Conjugaison from that
''' shared state, so a verb must be loaded first. Simple tenses colour each ending red by counting
''' back from the line feeds. Compound tenses colour each auxiliary blue by searching for it in line
''' order.
''' </summary>
Public Class TroisiemeRompre
    ''' <summary>
    ''' First character of the infinitive; the simple-tense buttons compare it, case-sensitively,
    ''' with six lower-case vowels to decide whether the first line uses the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Index 6 holds the elided first-person form and is used only for the first line of a
    ''' vowel-initial verb; the tabs pad each label so the stems line up.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    ''' <summary>
    ''' Value of Aconjuguer last loaded on activation.
    ''' </summary>
    Dim dernierAconjuguer As String
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to three characters, which the highlight step below relies on.
        ' Changing a width means changing the Select offsets too.
        Dim terminaison() As String = {"s  ", "s  ", "t  ", "ons", "ez ", "ent"}
        Dim val As String
        Dim i As Integer
        val = ""
        For i = 0 To 5
            ' Only the first person (i = 0) is elided, and only for these six lower-case letters.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                val = val & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                val = val & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = val
        ' The search starts at n + 1, so n = 1 starts it at the second character; the loop ends
        ' when no line feed follows.
        Dim n As Integer = 1
        While (n <> 0)
            n = InStr(n + 1, Me.Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            ' Reading Text back, the box ends each line with a single line feed, so the padded
            ' ending sits just before it. Example, radical "romp": line one is "je " plus three
            ' tabs, then "romps  ", so the line feed is at 1-based 14 and Select(10, 3) covers
            ' 1-based 11 to 13, "s  ".
            Me.Conjugaison.Select(n - 4, 3)
            Me.Conjugaison.SelectionColor = Color.Red

        End While
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are padded to five characters to match Select(n - 6, 5) below.
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim val As String
        Dim i As Integer
        val = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                val = val & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                val = val & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        While (n <> 0)
            n = InStr(n + 1, Me.Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Me.Conjugaison.Select(n - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red

        End While
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings are padded to four characters to match Select(n - 5, 4) below.
        Dim terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim val As String
        Dim i As Integer
        val = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                val = val & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                val = val & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        While (n <> 0)
            n = InStr(n + 1, Me.Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Me.Conjugaison.Select(n - 5, 4)
            Me.Conjugaison.SelectionColor = Color.Red

        End While
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three persons and no pronouns, so each line is just stem plus ending.
        Dim terminaison() As String = {"s  ", "ons", "ez "}
        Dim val As String
        Dim i As Integer
        val = ""
        For i = 0 To 2
            val = val & radical.Text & terminaison(i) & vbNewLine
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        While (n <> 0)
            n = InStr(n + 1, Me.Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Me.Conjugaison.Select(n - 4, 3)
            Me.Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Endings are padded to five characters to match Select(n - 6, 5) below.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim val As String
        Dim i As Integer
        val = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                val = val & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                val = val & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        While (n <> 0)
            n = InStr(n + 1, Me.Conjugaison.Text, vbLf)
            If n = 0 Then Exit While
            Me.Conjugaison.Select(n - 6, 5)
            Me.Conjugaison.SelectionColor = Color.Red

        End While
    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim val As String
        Dim TermiaisonAF() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field and always begins with "j'", because every auxiliary
        ' form used here starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        val = ""
        For i = 0 To 5
            val = val & pronom(i) & vbTab & TermiaisonAF(i) & participe.Text & vbNewLine
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        Dim d As Integer
        ' Each auxiliary is searched for from just past the previous match, so repeated forms such
        ' as "avais " in PlusParfait land on successive lines instead of matching the first line
        ' twice.
        For i = 0 To 5
            n = InStr(n + 1, Me.Conjugaison.Text, TermiaisonAF(i))
            d = TermiaisonAF(i).Length
            ' InStr is 1-based and Select is 0-based, hence n - 1. The length includes the
            ' trailing space.
            Me.Conjugaison.Select(n - 1, d)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim val As String
        ' Same layout as PasseCompose with the imperfect of the auxiliary; the repeated first two
        ' forms depend on the ordered search below.
        Dim TermiaisonAF() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        val = ""
        For i = 0 To 5
            val = val & pronom(i) & vbTab & TermiaisonAF(i) & participe.Text & vbNewLine
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        Dim d As Integer
        For i = 0 To 5
            n = InStr(n + 1, Me.Conjugaison.Text, TermiaisonAF(i))
            d = TermiaisonAF(i).Length
            Me.Conjugaison.Select(n - 1, d)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim val As String
        ' Same layout as PasseCompose; the first two forms are identical, so the ordered search
        ' matters here too.
        Dim TermiaisonAF() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        val = ""
        For i = 0 To 5
            val = val & pronom(i) & vbTab & TermiaisonAF(i) & participe.Text & vbNewLine
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        Dim d As Integer
        For i = 0 To 5
            n = InStr(n + 1, Me.Conjugaison.Text, TermiaisonAF(i))
            d = TermiaisonAF(i).Length
            Me.Conjugaison.Select(n - 1, d)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim val As String
        ' Same layout as PasseCompose with the future of the auxiliary.
        Dim TermiaisonAF() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        val = ""
        For i = 0 To 5
            val = val & pronom(i) & vbTab & TermiaisonAF(i) & participe.Text & vbNewLine
        Next
        Me.Conjugaison.Text = val
        Dim n As Integer = 1
        Dim d As Integer
        For i = 0 To 5
            n = InStr(n + 1, Me.Conjugaison.Text, TermiaisonAF(i))
            d = TermiaisonAF(i).Length
            Me.Conjugaison.Select(n - 1, d)
            Me.Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last two letters of the infinitive to get the stem. For example, "rompre"
        ' gives "romp", and the participle becomes "rompu".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "u"
        ' Shares the same derivation as the Activated handler; both must stay in step so the
        ' buttons see a consistent stem and first letter.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeRompre_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs on every activation, but the stem, participle and premiereL are re-derived from
        ' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last loaded.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the fields are filled, so a later activation with the same
        ' verb keeps any choice made since in Verbes.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        Me.infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
