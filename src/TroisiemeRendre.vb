''' <summary>
''' Conjugates a verb of the third group ending in -re. The infinitive comes either from
''' ModuleTroisiemeGroupe.Aconjuguer when the form is activated or from the Verbes list, and both
''' paths store the radical, the past participle and the first letter. Each tense button rebuilds
''' the Conjugaison text from that state, with one line per person. Simple tenses then color the
''' ending of each line in red, and compound tenses color the form of avoir in blue.
''' </summary>
Public Class TroisiemeRendre
    ''' <summary>
    ''' First character of the infinitive, compared against a, e, i, o, u and é to decide whether
    ''' the first person singular uses the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer copied into the form; only the Activated
    ''' handler sets it.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns for the six persons, padded with tabs so the verb forms line up; index 6 holds the
    ''' elided j', which replaces index 0 when the verb starts with one of the listed vowels.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Each ending is padded with spaces to three characters, because the coloring loop below
        ' selects a fixed width before each line feed.
        Dim terminaisons() As String = {"s  ", "s  ", "   ", "ons", "ez ", "ent"}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            ' Only i = 0 is affected, so a verb starting with a vowel gets j' on the first line
            ' while tu and the other persons keep pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                str = str + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        ' Visits every line feed in turn: InStr returns 0 when none is left, and an Integer
        ' compared with Nothing is compared with 0, so the Exit While stops the loop before Select
        ' gets a bad position.
        While (pos2 <> 0)
            pos2 = InStr(pos2 + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If pos2 = Nothing Then Exit While
            ' A zero-based start of pos2 - 4 with length 3 covers exactly the three characters
            ' before the line feed, which sits at zero-based pos2 - 1; for a line feed at position
            ' 20, Select(16, 3) colors characters 16 to 18, the padded ending.
            Conjugaison.Select(pos2 - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings padded to five characters; the selection below backs up six from the line feed
        ' and takes five to match.
        Dim terminaisons() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                str = str + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        While (pos2 <> 0)
            pos2 = InStr(pos2 + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If pos2 = Nothing Then Exit While
            Conjugaison.Select(pos2 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Endings padded to four characters, matched by Select(pos2 - 5, 4) below; the r of the
        ' future is part of the ending, because the radical has already lost the r of the
        ' infinitive.
        Dim terminaisons() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                str = str + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        While (pos2 <> 0)
            pos2 = InStr(pos2 + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If pos2 = Nothing Then Exit While
            Conjugaison.Select(pos2 - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only three lines, for tu, nous and vous, are built, and they carry no pronoun, so the
        ' elision test does not apply.
        Dim terminaisons() As String = {"s  ", "ons", "ez "}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 2
            str = str + radical.Text + terminaisons(i) + vbCrLf
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        While (pos2 <> 0)
            pos2 = InStr(pos2 + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If pos2 = Nothing Then Exit While
            Conjugaison.Select(pos2 - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Endings padded to five characters to match Select(pos2 - 6, 5) below.
        Dim terminaisons() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            Else
                str = str + pronom(i) + vbTab + radical.Text + terminaisons(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        While (pos2 <> 0)
            pos2 = InStr(pos2 + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If pos2 = Nothing Then Exit While
            Conjugaison.Select(pos2 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Forms of avoir for the six persons; their lengths differ, so the coloring loop measures
        ' each one instead of using a fixed width.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Always starts with j' rather than je, because every auxiliary form begins with a vowel.
        Dim auxiliaire2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            str = str + auxiliaire2(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        Dim pos0 As Integer
        For i = 0 To 5
            ' Each search starts one past the previous match, so a form repeated on two lines, as
            ' avais is in the pluperfect, is matched again on the second line rather than on the
            ' first.
            pos2 = InStr(pos2 + 1, Conjugaison.Text, auxiliaire(i), vbBinaryCompare)
            pos0 = auxiliaire(i).Length

            ' InStr positions are one-based and Select is zero-based, hence pos2 - 1.
            Conjugaison.Select(pos2 - 1, pos0)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim auxiliaire2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            str = str + auxiliaire2(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        Dim pos0 As Integer
        For i = 0 To 5
            pos2 = InStr(pos2 + 1, Conjugaison.Text, auxiliaire(i), vbBinaryCompare)
            pos0 = auxiliaire(i).Length
            Conjugaison.Select(pos2 - 1, pos0)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout as the passé composé; only the auxiliary forms differ between the four
        ' compound tenses.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim auxiliaire2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            str = str + auxiliaire2(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        Dim pos0 As Integer
        For i = 0 To 5
            pos2 = InStr(pos2 + 1, Conjugaison.Text, auxiliaire(i), vbBinaryCompare)
            pos0 = auxiliaire(i).Length
            Conjugaison.Select(pos2 - 1, pos0)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim auxiliaire2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim str As String = ""
        For i = 0 To 5
            str = str + auxiliaire2(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = str
        Dim pos2 As Integer = 1
        Dim pos0 As Integer
        For i = 0 To 5
            pos2 = InStr(pos2 + 1, Conjugaison.Text, auxiliaire(i), vbBinaryCompare)
            pos0 = auxiliaire(i).Length
            Conjugaison.Select(pos2 - 1, pos0)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' Drops the last two characters of the infinitive, so "rendre" gives the radical "rend"
        ' and the participle "rendu"; an item shorter than two characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        ' Read by the tense buttons to choose between je and j'.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeRendre_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs every time the form is activated, but only loads Aconjuguer when it has changed,
        ' so a verb picked in the list is kept.
        ' Aconjuguer must have at least 2 characters or Substring throws.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as Verbes_SelectedIndexChanged, so the tense buttons see the same
        ' radical, participle and first letter whichever way the verb arrived.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
