''' <summary>
''' Builds conjugation tables for a verb and writes them into the Conjugaison rich text box. A verb
''' comes either from the Verbes list or from Aconjuguer when the window is activated, and both
''' paths set the same state: the radical (the infinitive minus its last three letters), the
''' participle (radical plus "ti"), the first letter, and a flag taken from the last character of
''' the entry. A trailing "*" on an entry switches the compound tenses from avoir to être with
''' gender and number agreement. Each tense button reads that state, so a verb must be loaded before
''' a tense is clicked. Simple tenses colour their endings red, and compound tenses colour the
''' auxiliary blue.
''' </summary>
Public Class TroisiemeSentir
    ''' <summary>
    ''' premiereL is the infinitive's first letter and decides elision of "je" to "j'"; derniereL is
    ''' the last character of the raw entry, where "*" selects the être branch of the compound
    ''' tenses.
    ''' </summary>
    Dim premiereL, derniereL As String
    ''' <summary>
    ''' Holds the last Aconjuguer value loaded, so that Activated reloads only on a change.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 are the six persons and index 6 is the elided first person; the tabs pad each
    ''' pronoun so the verb column lines up.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to four characters so that the fixed-width selection below covers
        ' exactly the ending on each line; for "sentir" the radical is "sen" and row 0 reads
        ' "sens" plus padding.
        Dim Term() As String = {"s   ", "s   ", "t   ", "tons", "tez ", "tent"}
        Dim TexteFinal As String = ""
        For j As Integer = 0 To 5
            ' Only lower-case a, e, i, o, u and é count as vowels here, and only the first person
            ' (j = 0) is elided.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
             premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                TexteFinal = TexteFinal & pronom(6) & vbTab & radical.Text & Term(j) & vbCrLf
            Else
                TexteFinal = TexteFinal & pronom(j) & vbTab & radical.Text & Term(j) & vbCrLf
            End If
        Next
        Conjugaison.Text = TexteFinal
        ' Starting at 1 makes the first search begin at position 2; each later search starts just
        ' past the previous line feed, and the loop stops when InStr returns 0.
        Dim Indice As Integer = 1
        While Indice <> 0
            Indice = InStr(Indice + 1, Conjugaison.Text, vbLf)
            If Indice = 0 Then Exit While
            ' InStr is 1-based and Select is 0-based: with one-character line breaks and a line
            ' feed at 1-based position p, the four-character ending sits at 0-based p-5 to p-2,
            ' which is what Select(Indice - 5, 4) takes.
            Conjugaison.Select(Indice - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' All six endings are padded to six characters, which matches the Select(Indice - 7, 6)
        ' width used below.
        Dim Term() As String = {"tais  ", "tais  ", "tait  ", "tions ", "tiez  ", "taient"}
        Dim TexteFinal As String = ""
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
             premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                TexteFinal = TexteFinal & pronom(6) & vbTab & radical.Text & Term(j) & vbCrLf
            Else
                TexteFinal = TexteFinal & pronom(j) & vbTab & radical.Text & Term(j) & vbCrLf
            End If
        Next
        Conjugaison.Text = TexteFinal
        Dim Indice As Integer = 1
        While Indice <> 0
            Indice = InStr(Indice + 1, Conjugaison.Text, vbLf)
            If Indice = 0 Then Exit While
            Conjugaison.Select(Indice - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The endings carry "tir" again because the radical drops those three letters; "sen" +
        ' "tirai" gives "sentirai".
        Dim Term() As String = {"tirai ", "tiras ", "tira  ", "tirons", "tirez ", "tiront"}
        Dim TexteFinal As String = ""
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
             premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                TexteFinal = TexteFinal & pronom(6) & vbTab & radical.Text & Term(j) & vbCrLf
            Else
                TexteFinal = TexteFinal & pronom(j) & vbTab & radical.Text & Term(j) & vbCrLf
            End If
        Next
        Conjugaison.Text = TexteFinal
        Dim Indice As Integer = 1
        While Indice <> 0
            Indice = InStr(Indice + 1, Conjugaison.Text, vbLf)
            If Indice = 0 Then Exit While
            ' Same offset arithmetic as the present tense, widened to six characters: the ending
            ' starts seven positions before the line feed's 1-based index.
            Conjugaison.Select(Indice - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three rows and no pronouns, so the elision test is not needed;
        ' the endings keep the four-character width.
        Dim Term() As String = {"s   ", "tons", "tez "}
        Dim TexteFinal As String = ""
        For j As Integer = 0 To 2
            TexteFinal = TexteFinal & radical.Text & Term(j) & vbCrLf
        Next
        Conjugaison.Text = TexteFinal
        Dim Indice As Integer = 1
        While Indice <> 0
            Indice = InStr(Indice + 1, Conjugaison.Text, vbLf)
            If Indice = 0 Then Exit While
            ' Each row is just radical plus ending, so the same four-character offset from the
            ' line feed selects the ending.
            Conjugaison.Select(Indice - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Padded to six characters like the imperfect; "tîmes" and "tîtes" carry the circumflex
        ' forms.
        Dim Term() As String = {"tis   ", "tis   ", "tit   ", "tîmes ", "tîtes ", "tirent"}
        Dim TexteFinal As String = ""
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or
             premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                TexteFinal = TexteFinal & pronom(6) & vbTab & radical.Text & Term(j) & vbCrLf
            Else
                TexteFinal = TexteFinal & pronom(j) & vbTab & radical.Text & Term(j) & vbCrLf
            End If
        Next
        Conjugaison.Text = TexteFinal
        Dim Indice As Integer = 1
        While Indice <> 0
            Indice = InStr(Indice + 1, Conjugaison.Text, vbLf)
            If Indice = 0 Then Exit While
            Conjugaison.Select(Indice - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The être forms have eight entries because pro splits "il, on" from "elle" and "ils" from
        ' "elles", since each needs a different agreement suffix.
        Dim Term() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pro() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab,
         "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim Auxil() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The avoir pronouns always use "j'", since every avoir form here starts with a vowel.
        Dim PronomAux() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim TexteFinal As String = ""
        Dim j As Integer
        ' Without "*" the six avoir rows are built; with "*" the eight être rows are built.
        If derniereL <> "*" Then
            For j = 0 To 5
                TexteFinal = TexteFinal & PronomAux(j) & vbTab & Auxil(j) & participe.Text & vbCrLf
            Next
            Conjugaison.Text = TexteFinal
        Else
            For j = 0 To 2
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & vbCrLf
            Next
            ' The elle row adds "e", rows 4 to 6 (nous, vous, ils) add "s", and the elles row adds
            ' "es", so "senti" becomes "sentie", "sentis" and "senties".
            TexteFinal = TexteFinal & pro(3) & vbTab & Term(3) & participe.Text & "e" & vbCrLf
            For j = 4 To 6
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & "s" & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(7) & vbTab & Term(7) & participe.Text & "es" & vbCrLf

            Conjugaison.Text = TexteFinal
        End If
        Dim Indice As Integer = 1
        Dim Compteur As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                ' Each search starts one past the previous match, so repeated forms such as "est "
                ' for rows 2 and 3 land on successive lines instead of matching the first one
                ' twice.
                Indice = InStr(Indice + 1, Conjugaison.Text, Auxil(j))
                Compteur = Auxil(j).Length
                ' Subtracting 1 converts InStr's 1-based position to Select's 0-based start, and
                ' the length includes the auxiliary's trailing space.
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For j = 0 To 7
                Indice = InStr(Indice + 1, Conjugaison.Text, Term(j))
                Compteur = Term(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' pro here starts with "j'" rather than "je", because "étais" begins with a vowel.
        Dim Term() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pro() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab,
         "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        ' The avoir auxiliary is in the imperfect, so this table reads "j'avais senti" and so on.
        Dim Auxil() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim PronomAux() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim TexteFinal As String = ""
        Dim j As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                TexteFinal = TexteFinal & PronomAux(j) & vbTab & Auxil(j) & participe.Text & vbCrLf
            Next
            Conjugaison.Text = TexteFinal
        Else
            For j = 0 To 2
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(3) & vbTab & Term(3) & participe.Text & "e" & vbCrLf
            For j = 4 To 6
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & "s" & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(7) & vbTab & Term(7) & participe.Text & "es" & vbCrLf

            Conjugaison.Text = TexteFinal
        End If
        Dim Indice As Integer = 1
        Dim Compteur As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                Indice = InStr(Indice + 1, Conjugaison.Text, Auxil(j))
                Compteur = Auxil(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For j = 0 To 7
                Indice = InStr(Indice + 1, Conjugaison.Text, Term(j))
                Compteur = Term(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The être forms in the passé simple start with a consonant, so pro uses "je".
        Dim Term() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pro() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab,
         "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        ' These auxiliaries are the avoir passé simple, paired with the shared participle.
        Dim Auxil() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim PronomAux() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim TexteFinal As String = ""
        Dim j As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                TexteFinal = TexteFinal & PronomAux(j) & vbTab & Auxil(j) & participe.Text & vbCrLf
            Next
            Conjugaison.Text = TexteFinal
        Else
            For j = 0 To 2
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(3) & vbTab & Term(3) & participe.Text & "e" & vbCrLf
            For j = 4 To 6
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & "s" & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(7) & vbTab & Term(7) & participe.Text & "es" & vbCrLf

            Conjugaison.Text = TexteFinal
        End If
        Dim Indice As Integer = 1
        Dim Compteur As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                Indice = InStr(Indice + 1, Conjugaison.Text, Auxil(j))
                Compteur = Auxil(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For j = 0 To 7
                Indice = InStr(Indice + 1, Conjugaison.Text, Term(j))
                Compteur = Term(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The être future begins with a consonant, so pro keeps "je" as in the passé antérieur.
        Dim Term() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pro() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab,
         "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        ' These auxiliaries are the avoir future; the blue highlighting finds each one in row
        ' order exactly as in the other compound tenses.
        Dim Auxil() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim PronomAux() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim TexteFinal As String = ""
        Dim j As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                TexteFinal = TexteFinal & PronomAux(j) & vbTab & Auxil(j) & participe.Text & vbCrLf
            Next
            Conjugaison.Text = TexteFinal
        Else
            For j = 0 To 2
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(3) & vbTab & Term(3) & participe.Text & "e" & vbCrLf
            For j = 4 To 6
                TexteFinal = TexteFinal & pro(j) & vbTab & Term(j) & participe.Text & "s" & vbCrLf
            Next
            TexteFinal = TexteFinal & pro(7) & vbTab & Term(7) & participe.Text & "es" & vbCrLf

            Conjugaison.Text = TexteFinal
        End If
        Dim Indice As Integer = 1
        Dim Compteur As Integer
        If derniereL <> "*" Then
            For j = 0 To 5
                Indice = InStr(Indice + 1, Conjugaison.Text, Auxil(j))
                Compteur = Auxil(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For j = 0 To 7
                Indice = InStr(Indice + 1, Conjugaison.Text, Term(j))
                Compteur = Term(j).Length
                Conjugaison.Select(Indice - 1, Compteur)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The item is read as text, so any "*" marker is still attached at this point.
        Dim verbe As String = Verbes.SelectedItem.ToString
        ' An empty entry makes this Substring call throw, because the start index becomes -1.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(Verbes.SelectedItem) - 1)
        Else
            infinitif.Text = verbe
        End If
        ' Dropping three letters turns "sentir" into "sen"; an infinitive shorter than three
        ' characters makes the length negative and throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is derived and not read from the list: "sen" becomes "senti".
        participe.Text = radical.Text & "ti"
        ' Taken after the "*" is stripped, so the vowel test sees the infinitive's real first
        ' letter.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus. The verb is then reloaded from
    ''' Aconjuguer only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeSentir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the string is parsed, so a failing entry is not retried on every
        ' activation.
        dernierAconjuguer = Aconjuguer
        Dim verbe As String = Aconjuguer
        ' These steps repeat the list handler so that both entry points leave derniereL, radical,
        ' participe and premiereL in the same state for the tense buttons.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(verbe) - 1)
        Else
            infinitif.Text = verbe
        End If
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "ti"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
