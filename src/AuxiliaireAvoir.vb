''' <summary>
''' Shows the conjugation of the auxiliary "avoir" in a rich text box, with one click handler per
''' tense. Each handler builds one line per form in a fixed order, replaces the box's text with
''' them, then colours the verb part of each line. The simple tenses use fixed-width, space-padded
''' forms and colour a constant-length run just before each line feed in red. The compound tenses
''' append the participle typed in the participe box to each auxiliary, then find each auxiliary by
''' text search and colour it blue. No state is kept between clicks, since every handler rewrites
''' the whole text.
''' </summary>
Public Class AuxiliaireAvoir
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every form is padded with spaces to five characters, so one fixed offset from the line
        ' feed picks out the verb on every line.
        Dim lab() As String = {"ai   ", "as   ", "a    ", "avons", "avez ", "ont  "}
        ' The tabs after the shorter subjects line up the verb forms in one column.
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur)
            ' Each line, the last included, ends with a line break, so the highlight loop below
            ' finds one line feed per line.
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        ' InStr is 1-based and returns 0 once no line feed remains, which ends the loop, and each
        ' search starts just past the previous hit. Take the first line as the control holds it,
        ' "j' ", three tabs and "ai   " (11 characters) followed by a line feed. InStr returns 12,
        ' so Select(6, 5) covers 0-based positions 6 to 10, which is "ai   ".
        While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then
                Exit While
            Else
                longueur = 5
                ' The offset is the padded width plus one, turning the 1-based position into a
                ' 0-based start that ends just before the line feed.
                Conjugaison.Select(index - 6, longueur)
                Conjugaison.SelectionColor = Color.Red
            End If
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Padded to seven characters, the width of "avaient", so the loop below selects seven
        ' characters starting eight before the line feed's 1-based position.
        Dim lab() As String = {"avais  ", "avais  ", "avait  ", "avions ", "aviez  ", "avaient"}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur)
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then
                Exit While
            Else
                longueur = 7
                Conjugaison.Select(index - 8, longueur)
                Conjugaison.SelectionColor = Color.Red
            End If
        End While
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Padded to six characters, the width of "aurons" and "auront", which matches the length
        ' of 6 and the offset of 7 used below.
        Dim lab() As String = {"aurai ", "auras ", "aura  ", "aurons", "aurez ", "auront"}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur)
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then
                Exit While
            Else
                longueur = 6
                Conjugaison.Select(index - 7, longueur)
                Conjugaison.SelectionColor = Color.Red
            End If
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Here there are no subjects, and each form carries two leading spaces and is seven
        ' characters wide. For "  aie  " the line feed is at 1-based position 8, so Select(2, 5)
        ' colours "aie  " and leaves the leading spaces uncoloured.
        Dim lab() As String = {"  aie  ", "  ayons", "  ayez "}

        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 2
            resultat = lab(Compteur)
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then
                Exit While
            Else
                longueur = 5
                Conjugaison.Select(index - 6, longueur)
                Conjugaison.SelectionColor = Color.Red
            End If
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Padded to six characters, the width of "eurent", to go with the length of 6 and the
        ' offset of 7 in the loop below.
        Dim lab() As String = {"eus   ", "eus   ", "eut   ", "eûmes ", "eûtes ", "eurent"}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur)
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then
                Exit While
            Else
                longueur = 6
                Conjugaison.Select(index - 7, longueur)
                Conjugaison.SelectionColor = Color.Red
            End If
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' These forms are not padded. Their trailing space separates the auxiliary from the
        ' participle, which is appended after it as typed.
        Dim lab() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur) & participe.Text
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        ' Each auxiliary is searched for from one past the previous match. The carried index makes
        ' a form that appears twice match the second line the second time, not the first line
        ' again.
        For Compteur As Integer = 0 To 5
            index = InStr(index + 1, Conjugaison.Text, lab(Compteur))
            longueur = lab(Compteur).Length
            ' InStr's 1-based result minus one gives the control's 0-based start. The length
            ' includes the trailing space, so the participle itself stays uncoloured.
            Conjugaison.Select(index - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' "avais " appears twice. The first search, starting at position 2, finds it on line one,
        ' and the second search, starting just after that match, finds it on line two.
        Dim lab() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur) & participe.Text
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        For Compteur As Integer = 0 To 5
            index = InStr(index + 1, Conjugaison.Text, lab(Compteur))
            longueur = lab(Compteur).Length
            Conjugaison.Select(index - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' The same layout as the other compound tenses, with the passé simple auxiliary. The
        ' repeated "eus " is told apart by the carried search position.
        Dim lab() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur) & participe.Text
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        For Compteur As Integer = 0 To 5
            index = InStr(index + 1, Conjugaison.Text, lab(Compteur))
            longueur = lab(Compteur).Length
            Conjugaison.Select(index - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' The futur antérieur auxiliaries, handled like the other compound tenses, with each one
        ' coloured blue before the participle.
        Dim lab() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim sujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe, resultat As String
        verbe = ""
        For Compteur As Integer = 0 To 5
            resultat = sujet(Compteur) & vbTab & lab(Compteur) & participe.Text
            verbe = verbe & resultat & vbNewLine
        Next
        Conjugaison.Text = verbe

        Dim index, longueur As Integer
        index = 1
        For Compteur As Integer = 0 To 5
            index = InStr(index + 1, Conjugaison.Text, lab(Compteur))
            longueur = lab(Compteur).Length
            Conjugaison.Select(index - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
End Class
