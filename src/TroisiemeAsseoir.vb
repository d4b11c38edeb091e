' Shows a verb's conjugation table in Conjugaison, one tense per button, with the radical formed
' by dropping the infinitive's last four characters. Choosing a verb in Verbes, or activating the
' form after Aconjuguer has changed, fills infinitif, radical, participe and premiereL, and the
' tense handlers read those values, so one of those two paths should run first. Simple tenses
' append fixed-width endings to radical and paint them red by counting back from each line break.
' Compound tenses put an auxiliary form before participe and paint it blue by searching for it
' line after line. AutreC passes the current infinitive on to the TroisiemeAsseoir2 form.
Imports ConjugaisonsPrimaire.ModuleTroisiemeGroupe

Public Class TroisiemeAsseoir
    ''' <summary>
    ''' First character of the infinitive, set whenever a verb is loaded and tested by the
    ''' simple-tense handlers to choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded by the Activated handler, used to tell a new request from a
    ''' plain reactivation.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs after each pronoun line up the verb column; il, elle, on is long enough to need none.
    ''' Index 6 is the elided j' form, used only for the first person.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click

        ' Every ending is padded with spaces to five characters, so the red selection below can
        ' count back a fixed distance from each line break; a change of width here must be matched
        ' in the Select call.
        Dim Terminais() As String = {"ois  ", "ois  ", "oit  ", "oyons", "oyez ", "oient"}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            ' Elision applies when the infinitive starts with a, e, i, o, u or é, and only to the
            ' first person; every other person, and every other initial, uses pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugais = Conjugais + pronom(6) + vbTab + radical.Text + Terminais(i) + vbCrLf
            Else Conjugais = Conjugais + pronom(i) + vbTab + radical.Text + Terminais(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        'couleur rouge pour la terminaison
        Dim p As Integer = 1
        While p <> 0
            ' InStr is 1-based and starts one past the previous hit, so each pass finds the next
            ' line break, and it returns 0 after the last line, which ends the loop.
            p = InStr(p + 1, Conjugaison.Text, vbLf)

            If p = 0 Then
                Exit While
            End If

            ' The arithmetic assumes each line break is held in Text as a lone vbLf, as a
            ' RichTextBox keeps it. Example with radical ass: the first line is je, two tabs, a
            ' tab, then assois and two spaces, so vbLf sits at 1-based 15 and Select(9, 5) covers
            ' the padded ending.
            Conjugaison.Select(p - 6, 5)

            Conjugaison.SelectionColor = Color.Red
        End While
        '*********************************************************************************************
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click

        ' Padded to seven characters, matched by Select(p - 8, 7) below.
        Dim Terminais() As String = {"oyais  ", "oyais  ", "oyait  ", "oyions ", "oyiez  ", "oyaient"}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugais = Conjugais + pronom(6) + vbTab + radical.Text + Terminais(i) + vbCrLf
            Else Conjugais = Conjugais + pronom(i) + vbTab + radical.Text + Terminais(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        'couleur rouge pour la terminaison
        Dim p As Integer = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)

            If p = 0 Then
                Exit While
            End If

            Conjugaison.Select(p - 8, 7)

            Conjugaison.SelectionColor = Color.Red
        End While
        '*********************************************************************************************
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click

        ' Padded to six characters, matched by Select(p - 7, 6) below.
        Dim Terminais() As String = {"oirai ", "oiras ", "oira  ", "oirons", "oirez ", "oiront"}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugais = Conjugais + pronom(6) + vbTab + radical.Text + Terminais(i) + vbCrLf
            Else Conjugais = Conjugais + pronom(i) + vbTab + radical.Text + Terminais(i) + vbCrLf

            End If
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        'couleur rouge pour la terminaison
        Dim p As Integer = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)

            If p = 0 Then
                Exit While
            End If

            Conjugaison.Select(p - 7, 6)

            Conjugaison.SelectionColor = Color.Red
        End While
        '*********************************************************************************************
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click

        ' The imperative has three persons and no pronoun column, so each line is only radical
        ' plus ending. The five-character padding keeps the same offset as the present.
        Dim Terminais() As String = {"ois  ", "oyons", "oyez "}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 2
            Conjugais = Conjugais + radical.Text + Terminais(i) + vbCrLf
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        'couleur rouge pour la terminaison
        Dim p As Integer = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)

            If p = 0 Then
                Exit While
            End If

            Conjugaison.Select(p - 6, 5)

            Conjugaison.SelectionColor = Color.Red
        End While
        '*********************************************************************************************
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click

        Dim A As String = radical.Text.Substring(0, Len(radical.Text) - 1)

        ' Endings go onto the full radical and are padded to five characters like the present, so
        ' Select(p - 6, 5) fits them.
        Dim Terminais() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Conjugais = Conjugais + pronom(6) + vbTab + radical.Text + Terminais(i) + vbCrLf
            Else Conjugais = Conjugais + pronom(i) + vbTab + radical.Text + Terminais(i) + vbCrLf

            End If
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        'couleur rouge pour la terminaison
        Dim p As Integer = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)

            If p = 0 Then
                Exit While
            End If
            Conjugaison.Select(p - 6, 5)

            Conjugaison.SelectionColor = Color.Red
        End While
        '*********************************************************************************************
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        'couleur bleue pour l'auxiliaire
        Dim Terminais() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Compound tenses keep their own pronoun list whose first entry is the elided j', because
        ' the auxiliary forms in these handlers begin with a vowel; premiereL plays no part here.
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            ' Each line is pronoun, tab, auxiliary with its trailing space, then participe, which
            ' the verb-loading code builds as radical plus is.
            Conjugais = Conjugais + pronoms(i) + vbTab + Terminais(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        Dim p As Integer = 1
        Dim longueur As Integer
        For i = 0 To 5 Step 1
            ' Each search begins one past the previous match, so a repeated form lands on the next
            ' line rather than on the first hit again. The trailing space kept in each auxiliary
            ' narrows what can match.
            p = InStr(p + 1, Conjugaison.Text, Terminais(i))

            longueur = Terminais(i).Length
            ' InStr gives a 1-based position, so p - 1 is the 0-based start that Select expects;
            ' the length includes the trailing space.
            Conjugaison.Select(p - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

        '*********************************************************************************************
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        'couleur bleue pour l'auxiliaire
        Dim Terminais() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        ' Same layout and blue highlighting as the passé composé, with imparfait auxiliaries; the
        ' search from p + 1 lets the second avais be found on the second line.
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            Conjugais = Conjugais + pronoms(i) + vbTab + Terminais(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        Dim p As Integer = 1
        Dim longueur As Integer
        For i = 0 To 5 Step 1
            p = InStr(p + 1, Conjugaison.Text, Terminais(i))

            longueur = Terminais(i).Length
            Conjugaison.Select(p - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

        '*********************************************************************************************
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        'couleur bleue pour l'auxiliaire
        Dim Terminais() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        ' Passé simple auxiliaries, built and highlighted the same way as the other compound
        ' tenses.
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            Conjugais = Conjugais + pronoms(i) + vbTab + Terminais(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        Dim p As Integer = 1
        Dim longueur As Integer
        For i = 0 To 5 Step 1
            p = InStr(p + 1, Conjugaison.Text, Terminais(i))

            longueur = Terminais(i).Length
            Conjugaison.Select(p - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

        '*********************************************************************************************
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        'couleur bleue pour l'auxiliaire
        Dim Terminais() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        ' Futur auxiliaries, built and highlighted the same way as the other compound tenses.
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim Conjugais As String
        Dim i As Integer
        Conjugais = ""
        For i = 0 To 5
            Conjugais = Conjugais + pronoms(i) + vbTab + Terminais(i) + participe.Text + vbCrLf
        Next i
        Conjugaison.Text = Conjugais
        '*****************************************************************************************
        Dim p As Integer = 1
        Dim longueur As Integer
        For i = 0 To 5 Step 1
            p = InStr(p + 1, Conjugaison.Text, Terminais(i))

            longueur = Terminais(i).Length
            Conjugaison.Select(p - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next i

        '*********************************************************************************************
    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' The selected item's text becomes the infinitive. Substring then needs it to hold at
        ' least four characters; for example asseoir gives radical ass, participe assis and
        ' premiereL a.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "is"
        ' Only the first character is kept, compared against single vowels for elision.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    Private Sub AutreC_Click(sender As Object, e As EventArgs) Handles AutreC.Click
        ' Stores the current infinitive in Aconjuguer, the value that the Activated handler
        ' compares and loads, then shows the TroisiemeAsseoir2 form.
        Aconjuguer = infinitif.Text
        My.Forms.TroisiemeAsseoir2.Show()
    End Sub

    Private Sub TroisiemeAsseoir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs on every activation, not just the first, but reloads Aconjuguer only when it
        ' has changed since the last load, so a verb picked in Verbes is kept. Aconjuguer must
        ' hold at least four characters for the Substring below.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; keep the two in step if the radical
        ' or participe rule changes.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
