''' <summary>
''' Builds a conjugation table for the verb shown in infinitif and writes it into the rich text box
''' Conjugaison, one button handler per tense. Simple tenses join a pronoun, radical.Text and a
''' padded ending, then colour the last few characters of each line red. Compound tenses join a
''' pronoun, a padded auxiliary form and participe.Text, then colour each auxiliary blue.
''' radical.Text, participe.Text and premiereL are set by Verbes_SelectedIndexChanged or
''' TroisiemeFaire_Activated, so one of those must run before the tense buttons give a meaningful
''' table.
''' </summary>
Public Class TroisiemeFaire
    ''' <summary>
    ''' First character of the infinitive. When it is a, e, i, o, u or é, the first-person line uses
    ''' the elided pronoun in pronom(6) in place of pronom(0).
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the Aconjuguer value last loaded by TroisiemeFaire_Activated, so a repeated activation
    ''' with the same verb does not overwrite a choice made in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the forms line up in one column. Indexes 0 to 5 are the six
    ''' persons, and index 6 is the elided first person.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim end_Present(5) As String
        Dim texte As String = ""
        ' Every ending is padded with spaces to exactly 6 characters, so the colouring loop below
        ' can select a fixed width just before each line break.
        end_Present = {"ais   ", "ais   ", "ait   ", "aisons", "aites ", "ont   "}


        For n As Integer = 0 To 5

            ' The vowel test only matters for n = 0. The other persons always take pronom(n).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + end_Present(n) + vbCrLf
            Else
                texte = texte + pronom(n) + vbTab + radical.Text + end_Present(n) + vbCrLf
            End If

        Next n

        Conjugaison.Text = texte

        ' The RichTextBox stores each vbCrLf as a single line feed, so the 6 characters before
        ' each feed are the padded ending. For "faire", the first line is "je " + two tabs + a tab
        ' + "f" + "ais   ", which is 13 characters. InStr finds the feed at 1-based position 14,
        ' and Select(7, 6) covers 0-based indexes 7 to 12, the ending.
        Dim u As Integer
        u = 1
        Do While u
            ' Searching from u + 1 moves past the feed just found. The loop ends when InStr
            ' returns 0 after the last line.
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit Do
            End If
            Conjugaison.Select(u - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop


    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim end_Imp(5) As String
        Dim texte As String = ""
        ' These endings already include the "ais" stem, so "f" + "aisais" gives "faisais". They
        ' are padded to 8 characters to match Select(u - 9, 8) below.
        end_Imp = {"aisais  ", "aisais  ", "aisait  ", "aisions ", "aisiez  ", "aisaient"}
        For n As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + end_Imp(n) + vbCrLf
            Else
                texte = texte + pronom(n) + vbTab + radical.Text + end_Imp(n) + vbCrLf
            End If
        Next n

        Conjugaison.Text = texte

        Dim u As Integer
        u = 1
        Do While u
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit Do
            End If
            Conjugaison.Select(u - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim end_Futur(5) As String
        Dim texte As String = ""
        ' Padded to 5 characters for Select(u - 6, 5), for example "f" + "erai " for "ferai".
        end_Futur = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}

        For n As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + end_Futur(n) + vbCrLf
            Else
                texte = texte + pronom(n) + vbTab + radical.Text + end_Futur(n) + vbCrLf
            End If
        Next n

        Conjugaison.Text = texte

        Dim u As Integer
        u = 1
        Do While u
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit Do
            End If
            Conjugaison.Select(u - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim end_Imper(2) As String
        Dim texte As String = ""
        ' The imperative has no pronouns and only three lines, but it uses the same 6-character
        ' padding and selection as the present.
        end_Imper = {"ais   ", "aisons", "aites "}

        For n As Integer = 0 To 2
            texte = texte + radical.Text + end_Imper(n) + vbCrLf
        Next n

        Conjugaison.Text = texte

        Dim u As Integer
        u = 1
        Do While u
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit Do
            End If
            Conjugaison.Select(u - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim end_PS(5) As String
        Dim texte As String = ""
        ' Padded to 5 characters to match Select(u - 6, 5) below.
        end_PS = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim radical_PS As String
        radical_PS = radical.Text.Substring(0, Len(radical.Text) - 1)

        For n As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0 Then
                texte = texte + pronom(6) + vbTab + radical.Text + end_PS(n) + vbCrLf
            Else
                texte = texte + pronom(n) + vbTab + radical.Text + end_PS(n) + vbCrLf
            End If
        Next n

        Conjugaison.Text = texte

        Dim u As Integer
        u = 1
        Do While u
            u = InStr(u + 1, Conjugaison.Text, vbLf)
            If u = 0 Then
                Exit Do
            End If
            Conjugaison.Select(u - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim end_PC(5) As String
        ' This local array hides the class field and starts with "j'" for every verb, because
        ' every auxiliary form here begins with a vowel.
        Dim pronom(5) As String
        Dim texte As String = ""
        end_PC = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        pronom = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        For n As Integer = 0 To 5
            texte = texte + pronom(n) + vbTab + end_PC(n) + participe.Text + vbCrLf
        Next n
        Conjugaison.Text = texte
        Dim u As Integer
        Dim len1 As Integer
        u = 1
        For n As Integer = 0 To 5

            ' InStr is 1-based, so Select starts at u - 1. Each search starts one past the
            ' previous match, so the six auxiliaries are found in line order. Each one keeps its
            ' trailing space, which is coloured with it.
            u = InStr(u + 1, Conjugaison.Text, end_PC(n))
            len1 = end_PC(n).Length
            Conjugaison.Select(u - 1, len1)
            Conjugaison.SelectionColor = Color.Blue
        Next n
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim end_PP(5) As String
        Dim pronom(5) As String
        Dim texte As String = ""
        ' The same pattern as the passé composé, with the imperfect of avoir as the auxiliary.
        end_PP = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        pronom = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        For n As Integer = 0 To 5
            texte = texte + pronom(n) + vbTab + end_PP(n) + participe.Text + vbCrLf
        Next n
        Conjugaison.Text = texte
        Dim u As Integer
        Dim len1 As Integer
        u = 1
        For n As Integer = 0 To 5

            u = InStr(u + 1, Conjugaison.Text, end_PP(n))
            len1 = end_PP(n).Length
            Conjugaison.Select(u - 1, len1)
            Conjugaison.SelectionColor = Color.Blue
        Next n
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim end_PA(5) As String
        Dim pronom(5) As String
        Dim texte As String = ""
        ' The same pattern, with the passé simple of avoir. These endings are searched as written,
        ' including the accented û.
        end_PA = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        pronom = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        For n As Integer = 0 To 5
            texte = texte + pronom(n) + vbTab + end_PA(n) + participe.Text + vbCrLf
        Next n
        Conjugaison.Text = texte
        Dim u As Integer
        Dim len1 As Integer
        u = 1
        For n As Integer = 0 To 5

            u = InStr(u + 1, Conjugaison.Text, end_PA(n))
            len1 = end_PA(n).Length
            Conjugaison.Select(u - 1, len1)
            Conjugaison.SelectionColor = Color.Blue
        Next n
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim end_FA(5) As String
        Dim pronom(5) As String
        Dim texte As String = ""
        ' The same pattern, with the future of avoir.
        end_FA = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        pronom = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        For n As Integer = 0 To 5
            texte = texte + pronom(n) + vbTab + end_FA(n) + participe.Text + vbCrLf
        Next n
        Conjugaison.Text = texte
        Dim u As Integer
        Dim len1 As Integer
        u = 1
        For n As Integer = 0 To 5

            u = InStr(u + 1, Conjugaison.Text, end_FA(n))
            len1 = end_FA(n).Length
            Conjugaison.Select(u - 1, len1)
            Conjugaison.SelectionColor = Color.Blue
        Next n
    End Sub

    ''' <summary>
    ''' Empty handler. Clicking radical changes nothing.
    ''' </summary>
    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters of the infinitive, so "faire" gives "f" and "défaire"
        ' gives "déf". An infinitive shorter than four characters makes Substring throw
        ' ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the radical plus "ait", for example "f" + "ait" = "fait". The compound
        ' tenses show it after the auxiliary.
        participe.Text = radical.Text + "ait"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus, so the verb is reset from
    ''' ModuleTroisiemeGroupe.Aconjuguer, but only when it has changed since the last load, so a
    ''' verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeFaire_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This repeats the derivation in Verbes_SelectedIndexChanged. The two handlers must stay
        ' in step, or the tables will differ depending on how the verb was chosen.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "ait"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
