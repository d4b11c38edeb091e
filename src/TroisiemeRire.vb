''' <summary>
''' Fills a rich text box with a conjugation table, one button per tense, for the verb picked in the
''' Verbes list or taken from the Aconjuguer value. Picking a verb or activating the form derives
''' the radical, the participle and the first letter from the infinitive. These are stored in the
''' infinitif, radical and participe controls and in premiereL, and each tense handler reads them
''' back. Simple tenses add padded endings to the radical and colour them red. Compound tenses put
''' an auxiliary before the participle and colour the auxiliary blue, so a verb must be set before a
''' tense button is used.
''' </summary>
Public Class TroisiemeRire

    ''' <summary>
    ''' First character of the current infinitive, set on list selection and on activation; the
    ''' tense handlers read it to decide whether the first row elides "je".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Tabs pad the pronouns so the conjugated forms line up in one column; index 6 is the elided
    ''' form that replaces index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim suite(5) As String
        ' Every ending is padded to four characters so the highlight below can use one fixed
        ' width; changing an ending's length means changing the Select arguments too.
        suite = {"is  ", "is  ", "it  ", "ions", "iez ", "ient"}
        Dim conjug As String = ""

        ' Only the first row can switch to the elided pronoun, and only for a lowercase a, e, i,
        ' o, u or é, because the comparison is exact.
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & suite(i) & vbCrLf
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & suite(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug

        ' Colours each ending by walking from one line feed to the next. Text read back from the
        ' RichTextBox has a single LF per line, so the ending sits just before it: for an LF at
        ' 1-based position 20, Select(15, 4) covers 0-based characters 15 to 18. Each search
        ' starts at i + 1, and the loop ends when InStr returns 0.
        i = 1
        Dim pos As Integer
        While (i <> 0)
            pos = InStr(i + 1, Conjugaison.Text, vbLf)
            i = pos
            If pos = 0 Then Exit While
            Conjugaison.Select(pos - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim suite(5) As String
        ' Padded to six characters to fit Select(pos - 7, 6) below.
        suite = {"iais  ", "iais  ", "iait  ", "iions ", "iiez  ", "iaient"}
        Dim conjug As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & suite(i) & vbCrLf
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & suite(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        Dim pos As Integer
        While (i <> 0)
            pos = InStr(i + 1, Conjugaison.Text, vbLf)
            i = pos
            If pos = 0 Then Exit While
            Conjugaison.Select(pos - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim suite(5) As String
        ' Padded to five characters to fit Select(pos - 6, 5) below.
        suite = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim conjug As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & suite(i) & vbCrLf
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & suite(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        Dim pos As Integer
        While (i <> 0)
            pos = InStr(i + 1, Conjugaison.Text, vbLf)
            i = pos
            If pos = 0 Then Exit While
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim suite(2) As String
        ' Three persons only, so the line-feed walk below finds exactly three lines.
        suite = {"is  ", "ions", "iez "}
        Dim conjug As String = ""

        ' Imperative rows carry no pronoun, so the elision test is not needed here.
        For i = 0 To 2
            conjug = conjug & radical.Text & suite(i) & vbCrLf
        Next
        Conjugaison.Text = conjug

        i = 1
        Dim pos As Integer
        While (i <> 0)
            pos = InStr(i + 1, Conjugaison.Text, vbLf)
            i = pos
            If pos = 0 Then Exit While
            Conjugaison.Select(pos - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim suite(5) As String
        Dim reduit As String
        ' Padded to five characters to fit Select(pos - 6, 5) below.
        suite = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        reduit = radical.Text.Substring(0, Len(radical.Text) - 1)

        Dim conjug As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & suite(i) & vbCrLf
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & suite(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        Dim pos As Integer
        While (i <> 0)
            pos = InStr(i + 1, Conjugaison.Text, vbLf)
            i = pos
            If pos = 0 Then Exit While
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles PasseCompose.Click
        Dim i As Integer
        Dim suite(5) As String
        suite = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field. Its first entry is always the elided form,
        ' because each auxiliary in the compound tenses begins with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String = ""
        Dim length As Integer

        For i = 0 To 5
            ' Auxiliary comes before the participle, the reverse of the simple tenses.
            conjug = conjug & pronom(i) & vbTab & suite(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug

        ' Colours each auxiliary in row order. Each InStr starts one past the previous match, so
        ' every row's auxiliary is found after the row before it. j - 1 turns the 1-based InStr
        ' position into the 0-based index Select expects.
        Dim j As Integer = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, suite(i))
            length = suite(i).Length
            Conjugaison.Select(j - 1, length)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles PlusParfait.Click
        Dim i As Integer
        Dim suite(5) As String
        ' "avais " appears twice; the highlight loop still reaches the tu row because its search
        ' starts after the je match.
        suite = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim length As Integer
        Dim conjug As String = ""

        For i = 0 To 5
            conjug = conjug & pronom(i) & vbTab & suite(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug

        ' For the je row, InStr finds the first "avais "; the tu row searches from j + 1 and lands
        ' on the second occurrence rather than recolouring the first.
        Dim j As Integer = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, suite(i))
            length = suite(i).Length
            Conjugaison.Select(j - 1, length)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles PasseAnterieur.Click
        Dim i As Integer
        Dim suite(5) As String
        ' Endings with a circumflex have different lengths, but the highlight uses suite(i).Length
        ' for each one, so no padding is needed.
        suite = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim length As Integer
        Dim conjug As String = ""

        For i = 0 To 5
            conjug = conjug & pronom(i) & vbTab & suite(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug

        Dim j As Integer = 1
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, suite(i))
            length = suite(i).Length
            Conjugaison.Select(j - 1, length)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles FuturAnterieur.Click
        Dim i As Integer
        Dim suite(5) As String
        ' As in the other compound tenses, the trailing space belongs to the auxiliary and is
        ' coloured with it.
        suite = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim length As Integer
        Dim conjug As String = ""

        For i = 0 To 5
            conjug = conjug & pronom(i) & vbTab & suite(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug

        Dim j As Integer = 1

        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, suite(i))
            length = suite(i).Length
            Conjugaison.Select(j - 1, length)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As System.Object, e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected item is taken as the infinitive unchanged; the derived values below rely on
        ' it.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters of the infinitive: "sourire" gives the radical "sour"
        ' and the participle "souri". An infinitive shorter than three characters makes Substring
        ' throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "i"
        ' Kept as a single character so the tense handlers can compare it directly with the vowel
        ' list.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Remembers the Aconjuguer value last copied into the controls, and is compared on each
    ''' activation.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub TroisiemeRire_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Activated runs every time the form becomes active again, so these labels are reset from
        ' Aconjuguer only when it differs from the value last used, keeping the verb picked in the
        ' list.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as the list handler, so both entry paths leave the radical, participe
        ' and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text + "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
