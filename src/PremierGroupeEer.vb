''' <summary>
''' Cette feuille présente la conjugaison des verbes réguliers en -e.er
''' </summary>
Public Class PremierGroupeEer 
    ''' <summary>
    ''' True when the stem's last "e" is its second-to-last letter. futur_Click then builds all six
    ''' persons on radi1 instead of on the plain stem.
    ''' </summary>
    Private peser As Boolean
    ''' <summary>
    ''' radi1 feeds the present singular and third plural, the imperative singular and, when peser
    ''' is set, the whole future. radi2 holds only the "e" to "è" change and is copied into radi1
    ''' when that change applies.
    ''' </summary>
    Dim radi1, radi2, premiereL, derniereL As String   ' Première et dernière lettre de l'infinitif, radicaux modifiés
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Each pronoun carries its own tabs so that, with the tab added after it, the verb forms line
    ''' up in one column. Index 6 is the elided form used for the first person before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab,
        "j' " & vbTab & vbTab}

    ''' <summary>
    ''' The present uses radi1 for rows 0 to 2 and 5 and the plain stem for "nous" and "vous". For
    ''' "peser" this gives "je pèse" but "nous pesons".
    ''' </summary>
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim st, terminaison() As String
        ' Every ending is padded to three characters so the coloring loop can select a fixed width
        ' before each line break.
        terminaison = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        st = ""
        For i = 0 To 2
            ' Only the first person elides, and only when the infinitive starts with one of these
            ' six vowels.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or
                premiereL = "é") And i = 0 Then
                st = st & pronom(6) & vbTab & radi1 & terminaison(i) & vbCrLf
            Else
                st = st & pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
            End If
        Next
        For i = 3 To 5
            If i = 5 Then
                st = st & pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
            Else
                st = st & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = st
        ' An Integer in Do While counts as true while it is nonzero. Each pass searches from just
        ' past the previous line feed, and the loop stops when InStr finds none and returns 0.
        Dim indice As Integer = 1
        Do While (indice)
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then
                Exit Do
            End If
            ' InStr is one-based and Select is zero-based. A line feed found at position p sits at
            ' index p-1, so Select(p-4, 3) covers the three characters before it, which is the
            ' padded ending. For p = 20, that is indices 16 to 18.
            Conjugaison.Select(indice - 4, 3)
            Conjugaison.SelectionColor = System.Drawing.Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim st, terminaison() As String
        Dim indice As Integer
        ' These endings are padded to five characters, matching the five-character selection at
        ' indice-6 in the loop below.
        terminaison = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        st = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or
                premiereL = "é") And i = 0 Then
                st = st + pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                st = st + pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = st
        indice = 1
        Do While (indice)
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then
                Exit Do
            End If
            Conjugaison.Select(indice - 6, 5)
            Conjugaison.SelectionColor = System.Drawing.Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim st, terminaison() As String
        Dim indice As Integer
        ' The endings include the "er" of the infinitive, so stem plus "erai" gives the whole
        ' form, for example "pes" plus "erai".
        terminaison = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        st = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or
                premiereL = "é") And i = 0 Then
                ' With peser set, the grave stem serves every person, as in "pèserai". Otherwise
                ' the plain stem is used, so "céder" gives "céderai" even though its radi1 is
                ' "cèd".
                If peser = True Then
                    st = st + pronom(6) & vbTab & radi1 & terminaison(i) & vbCrLf
                Else
                    st = st + pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
                End If
            Else
                If peser = True Then
                    st = st + pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
                Else
                    st = st + pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
                End If

            End If
        Next
        Conjugaison.Text = st
        indice = 1
        Do While (indice)
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then
                Exit Do
            End If
            Conjugaison.Select(indice - 6, 5)
            Conjugaison.SelectionColor = System.Drawing.Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative shows three rows without pronouns. Only the singular takes radi1, so "cède"
    ''' stands beside "cédons" and "cédez".
    ''' </summary>
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim st, terminaison() As String
        Dim indice As Integer
        ' Endings keep the three-character padding that the coloring loop at indice-4 relies on.
        terminaison = {"e  ", "ons", "ez "}
        st = ""
        For i = 0 To 2
            If i = 0 Then
                st = st + radi1 & terminaison(i) & vbCrLf
            Else
                st = st + radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = st
        indice = 1
        Do While (indice)
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then
                Exit Do
            End If
            Conjugaison.Select(indice - 4, 3)
            Conjugaison.SelectionColor = System.Drawing.Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The passé simple always uses the plain stem. The longest ending, "èrent", sets the
    ''' five-character padding shared by the others.
    ''' </summary>
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim st, terminaison() As String
        Dim indice As Integer
        terminaison = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        st = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or
                premiereL = "é") And i = 0 Then
                st = st + pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                st = st + pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = st
        indice = 1
        Do While (indice)
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then
                Exit Do
            End If
            Conjugaison.Select(indice - 6, 5)
            Conjugaison.SelectionColor = System.Drawing.Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim st, terminaison() As String
        ' Unlike pronom, this list elides the first row unconditionally, because every auxiliary
        ' form these tenses start with begins with a vowel.
        Dim pronoss() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim indice As Integer
        terminaison = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        st = ""
        For i = 0 To 5
            st = st + pronoss(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = st
        indice = 1
        Dim avoir As Integer
        ' Each search starts just past the previous match, so the six auxiliary forms are found in
        ' row order. Select(indice-1, length) turns the one-based hit into a zero-based start and
        ' colors the auxiliary and its trailing space blue.
        For i = 0 To 5
            indice = InStr(indice + 1, Conjugaison.Text, terminaison(i))
            avoir = terminaison(i).Length
            Conjugaison.Select(indice - 1, avoir)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' This repeats the passé composé layout with the imperfect of the auxiliary, colored blue the
    ''' same way.
    ''' </summary>
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim st, terminaison() As String
        Dim pronoss() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim indice As Integer
        terminaison = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        st = ""
        For i = 0 To 5
            st = st + pronoss(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = st
        indice = 1
        Dim avoir As Integer
        For i = 0 To 5
            indice = InStr(indice + 1, Conjugaison.Text, terminaison(i))
            avoir = terminaison(i).Length
            Conjugaison.Select(indice - 1, avoir)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' This uses the same layout with the passé simple of the auxiliary, colored blue the same way.
    ''' </summary>
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim st, terminaison() As String
        Dim pronoss() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim indice As Integer
        terminaison = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        st = ""
        For i = 0 To 5
            st = st + pronoss(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = st
        indice = 1
        Dim avoir As Integer
        For i = 0 To 5
            indice = InStr(indice + 1, Conjugaison.Text, terminaison(i))
            avoir = terminaison(i).Length
            Conjugaison.Select(indice - 1, avoir)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' This uses the same layout with the future of the auxiliary, colored blue the same way.
    ''' </summary>
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim st, terminaison() As String
        Dim pronoss() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim indice As Integer
        terminaison = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        st = ""
        For i = 0 To 5
            st = st + pronoss(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = st
        indice = 1
        Dim avoir As Integer
        For i = 0 To 5
            indice = InStr(indice + 1, Conjugaison.Text, terminaison(i))
            avoir = terminaison(i).Length
            Conjugaison.Select(indice - 1, avoir)
            Conjugaison.SelectionColor = System.Drawing.Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' This runs on every activation and rebuilds the infinitive, stem and participle from
    ''' AconjuguerG1 only when it has changed since the last load, so a verb picked in Verbes is
    ''' kept.
    ''' </summary>
    Private Sub PremierGroupeEer_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        ' The value is stored before the rebuild, so the next activation with the same value
        ' returns at once.
        dernierAconjuguer = AconjuguerG1
        Dim verbe As String
        verbe = AconjuguerG1
        ' The last character is read from the raw value, so a trailing asterisk is detected and
        ' removed before the infinitive is shown.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(AconjuguerG1) - 1)
        Else
            infinitif.Text = verbe
        End If
        ' The stem is the infinitive without its last two letters, and the participle is that stem
        ' plus "é". For example, "céder" gives "céd" and "cédé".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        ' The first letter of the infinitive later decides whether the first person elides to
        ' "j'".
        premiereL = infinitif.Text.Substring(0, 1)
        Dim f As Integer
        f = radical.Text.LastIndexOf("é")  ' recherche d'une occurance de é
        Dim Lderniere As String
        Lderniere = radical.Text.Substring(radical.Text.Length - 1)
        ' The "é" becomes "è" when it is the stem's second-to-last letter, as in "céd" to "cèd".
        ' It also changes when it is third-to-last and the stem doesn't end in "i", as in "régl"
        ' to "règl". The f >= 0 test stops a missing "é" (f = -1) from matching Length-2 on a
        ' one-letter stem.
        If f >= 0 And (f = radical.Text.Length - 2 Or (f = radical.Text.Length - 3 And Lderniere <> "i")) Then
            radi1 = radical.Text.Substring(0, f) & "è" & radical.Text.Substring(f + 1)
        Else
            radi1 = radical.Text
        End If
        ' LastIndexOf("e") doesn't match "é", so for "céd" it returns -1 and peser stays false.
        ' For "pes" it returns 1, which equals Length-2, giving "pès".
        f = radical.Text.LastIndexOf("e")  ' recherche d'une occurance de e en pénultième position du radical
        If f = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, f) & "è" & radical.Text.Substring(f + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        ' The "e" rule is applied last, so its grave stem replaces whatever the "é" rule put in
        ' radi1.
        If peser = True Then radi1 = radi2
    End Sub

    ''' <summary>
    ''' Selecting from the list rebuilds the infinitive, stem, participle and letters from the
    ''' chosen item with spaces trimmed. It applies only the "e" rule, and it leaves
    ''' dernierAconjuguer untouched, so the choice survives reactivation until AconjuguerG1 changes.
    ''' </summary>
    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" ")
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)
        derniereL = infinitif.Text.Substring(Len(infinitif.Text) - 1, 1)
        Dim f As Integer
        ' recherche d'une occurance de e en pénultième position du radical
        f = radical.Text.LastIndexOf("e")
        If f = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, f) & "è" & radical.Text.Substring(f + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If
        If peser = True Then radi1 = radi2
    End Sub

End Class
