''' <summary>
''' Windows form that conjugates a first-group French verb and shows it one person per line in the
''' Conjugaison box, with the endings or auxiliaries coloured. Each time the form is activated, the
''' verb is read from AconjuguerG1. A trailing asterisk is stripped and remembered, and the radical,
''' participle and stem variants are stored in the form's fields. Each tense button builds its text
''' from those fields and its own ending tables, assigns the text to Conjugaison, then colours parts
''' of it by selecting character ranges. The buttons depend on the activation handler having run
''' first, because they read the fields rather than the infinitive.
''' </summary>
Public Class PremierGroupeN

    ''' <summary>
    ''' True when the radical's second-to-last letter is an unaccented "e" (as in "pes" from
    ''' "peser"); the grave-accented stem is then used for the singular, ils, imperative and future
    ''' forms.
    ''' </summary>
    Private peser As Boolean
    ''' <summary>
    ''' Stem for the stressed persons (singular, ils, imperative singular); it equals the radical
    ''' unless the activation handler introduced a grave accent.
    ''' </summary>
    Private radi1 As String
    ''' <summary>
    ''' Radical with its last "e" turned into "è"; it only reaches the tenses through radi1 when
    ''' peser is set.
    ''' </summary>
    Private radi2 As String
    ''' <summary>
    ''' First letter of the infinitive, compared against vowels to choose the elided "j' ".
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Last character of the verb as passed in; "*" selects the être auxiliary and participle
    ''' agreement in the compound tenses.
    ''' </summary>
    Private derniereL As String
    ''' <summary>
    ''' Person labels padded with tabs so that the following tab lines up the verb column; index 6
    ''' is the elided first person, used instead of index 0 before a vowel.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click 'Indicatif Présent
        ' Endings are space-padded to three characters so the colouring loop can select a fixed
        ' width.
        Dim terminaison() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        Dim i As Integer
        Dim conj As String = ""
        Dim k As Integer
        For i = 0 To 2
            ' Before a vowel the first person takes "j' " from pronom(6); "é" is included so a
            ' verb starting with "é" elides too.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj &= pronom(6) & vbTab & radi1 & terminaison(i) & vbCrLf
            Else
                conj &= pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
            End If
        Next i
        ' nous and vous keep the unaltered radical while ils uses radi1; with "céder" this gives
        ' "nous cédons" but "ils cèdent".
        For i = 3 To 5
            If i = 5 Then
                conj &= pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
            Else
                conj &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = conj
        ' Starting i at 1 makes the first search begin at character 2; the loop stops when InStr
        ' returns 0 after the last line feed.
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit Do
            ' InStr gives the 1-based position p of the line feed, which is zero-based index p-1;
            ' three characters from p-4 cover indexes p-4 to p-2, where the padded ending sits
            ' when each line ends in a single line-feed character in the control. For p = 20 the
            ' selection covers indexes 16 to 18.
            k = i - 4
            Conjugaison.Select(k, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Five-character padding matches the width selected below; every person uses the plain
        ' radical.
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim i As Integer
        Dim conj As String = ""
        Dim k As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = conj
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit Do
            ' Same arithmetic as the present tense for five-character endings: five characters
            ' from p-6 cover indexes p-6 to p-2.
            k = i - 6
            Conjugaison.Select(k, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' The endings include the infinitive's "er", so "chant" + "erai" gives "chanterai".
        Dim terminaison() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim i As Integer
        Dim conj As String = ""
        Dim k As Integer

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' When peser is set, radi1 holds the grave-accented stem, because the activation
                ' handler copies radi2 into it; this gives "pèserai". Otherwise the plain radical
                ' is used, so "céder" keeps "céderai".
                If peser Then
                    conj &= pronom(6) & vbTab & radi1 & terminaison(i) & vbCrLf
                Else
                    conj &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
                End If
            ElseIf peser Then
                conj &= pronom(i) & vbTab & radi1 & terminaison(i) & vbCrLf
            Else
                conj &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = conj
        i = 1

        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit Do
            k = i - 6
            Conjugaison.Select(k, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub


    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only three persons (tu, nous, vous), written without pronouns; the singular uses radi1
        ' and the plurals use the plain radical.
        Dim terminaison() As String = {"e  ", "ons", "ez "}
        Dim i As Integer
        Dim conj As String = ""
        Dim k As Integer
        For i = 0 To 2
            If i = 0 Then
                conj &= radi1 & terminaison(i) & vbCrLf
            Else
                conj &= radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = conj
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit Do
            k = i - 4
            Conjugaison.Select(k, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' All persons use the plain radical, with endings padded to five characters for the
        ' colouring loop.
        Dim terminaison() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim i As Integer
        Dim conj As String = ""
        Dim k As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                conj &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = conj
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If i = 0 Then Exit Do
            k = i - 6
            Conjugaison.Select(k, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Être forms take eight rows because il/on is split from elle, and ils from elles, so each
        ' can carry its own participle agreement.
        Dim terminaisonT() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronomT() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        ' Avoir forms for six persons, used when the verb did not end in "*".
        Dim terminaisonA() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronomA() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longueur As Integer
        ' derniereL is set by the activation handler; "*" chooses the être conjugation.
        If derniereL <> "*" Then
            For i = 0 To 5
                conj &= pronomA(i) & vbTab & terminaisonA(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & vbCrLf
            Next i

            ' elle gets a feminine "e", nous/vous/ils a plural "s", and elles "es"; for "arriver*"
            ' this gives "elles sont arrivées".
            conj &= pronomT(3) & vbTab & terminaisonT(3) & participe.Text & "e" & vbCrLf

            For i = 4 To 6
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & "s" & vbCrLf
            Next i

            conj &= pronomT(7) & vbTab & terminaisonT(7) & participe.Text & "es" & vbCrLf
        End If

        Conjugaison.Text = conj
        ' Each search starts one character past the previous match, so the auxiliaries are found
        ' in row order and a repeated form such as "est " lands on its second occurrence.
        compteur = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonA(i), vbBinaryCompare)
                longueur = terminaisonA(i).Length
                ' InStr is 1-based and Select is zero-based, hence compteur - 1; the trailing
                ' space of each auxiliary is coloured too.
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        Else
            For i = 0 To 7
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonT(i), vbBinaryCompare)
                longueur = terminaisonT(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        End If
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, using the imperfect of être and avoir; the colouring
        ' relies on the same sequential search.
        Dim terminaisonT() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pronomT() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim terminaisonA() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomA() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longueur As Integer
        If derniereL <> "*" Then
            For i = 0 To 5
                conj &= pronomA(i) & vbTab & terminaisonA(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & vbCrLf
            Next i

            conj &= pronomT(3) & vbTab & terminaisonT(3) & participe.Text & "e" & vbCrLf

            For i = 4 To 6
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & "s" & vbCrLf
            Next i

            conj &= pronomT(7) & vbTab & terminaisonT(7) & participe.Text & "es" & vbCrLf
        End If

        Conjugaison.Text = conj
        compteur = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonA(i), vbBinaryCompare)
                longueur = terminaisonA(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        Else
            For i = 0 To 7
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonT(i), vbBinaryCompare)
                longueur = terminaisonT(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        End If

    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Past simple of être or avoir before the participle, with the same agreement and
        ' colouring as the passé composé.
        Dim terminaisonT() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronomT() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim terminaisonA() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomA() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longueur As Integer
        If derniereL <> "*" Then
            For i = 0 To 5
                conj &= pronomA(i) & vbTab & terminaisonA(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & vbCrLf
            Next i

            conj &= pronomT(3) & vbTab & terminaisonT(3) & participe.Text & "e" & vbCrLf

            For i = 4 To 6
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & "s" & vbCrLf
            Next i

            conj &= pronomT(7) & vbTab & terminaisonT(7) & participe.Text & "es" & vbCrLf
        End If

        Conjugaison.Text = conj
        compteur = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonA(i), vbBinaryCompare)
                longueur = terminaisonA(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        Else
            For i = 0 To 7
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonT(i), vbBinaryCompare)
                longueur = terminaisonT(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        End If
    End Sub


    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future of être or avoir before the participle, built and coloured like the other
        ' compound tenses.
        Dim terminaisonT() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronomT() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim terminaisonA() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomA() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim conj As String = ""
        Dim compteur As Integer
        Dim longueur As Integer
        If derniereL <> "*" Then
            For i = 0 To 5
                conj &= pronomA(i) & vbTab & terminaisonA(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & vbCrLf
            Next i

            conj &= pronomT(3) & vbTab & terminaisonT(3) & participe.Text & "e" & vbCrLf

            For i = 4 To 6
                conj &= pronomT(i) & vbTab & terminaisonT(i) & participe.Text & "s" & vbCrLf
            Next i

            conj &= pronomT(7) & vbTab & terminaisonT(7) & participe.Text & "es" & vbCrLf
        End If

        Conjugaison.Text = conj
        compteur = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonA(i), vbBinaryCompare)
                longueur = terminaisonA(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        Else
            For i = 0 To 7
                compteur = InStr(compteur + 1, Conjugaison.Text, terminaisonT(i), vbBinaryCompare)
                longueur = terminaisonT(i).Length
                Conjugaison.Select(compteur - 1, longueur)
                Conjugaison.SelectionColor = Color.Blue
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated and recomputes all shared fields from AconjuguerG1, so
    ''' the buttons reflect the current verb.
    ''' </summary>
    Private Sub PremierGroupeN_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Dim verbe As String = AconjuguerG1
        ' The verb must have at least one character, and at least two once the asterisk is
        ' stripped, or the Substring calls throw.
        derniereL = verbe.Substring(Len(verbe) - 1, 1) ' on vérifie le cas normal ou veten
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(AconjuguerG1) - 1) 'T étant veten
        Else
            infinitif.Text = verbe
        End If

        ' Drops the last two letters (the "er"), so "chanter" gives "chant" and the participle
        ' "chanté".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"

        premiereL = infinitif.Text.Substring(0, 1)
        'radicaux du premier groupe, chanter, céder, agrandir, chalouper
        Dim l As Integer = radical.Text.LastIndexOf("é")
        Dim s As String = radical.Text.Substring(radical.Text.Length - 1)
        ' A grave accent replaces the last "é" when that "é" sits just before the final letter, or
        ' two letters before it unless the radical ends in "i". So "céd" (from "céder") becomes
        ' "cèd", and "célébr" (index 3 in a length of 6, ending in "r") becomes "célèbr".
        If l >= 0 AndAlso ((l = radical.Text.Length - 2) Or ((l = radical.Text.Length - 3) And s <> "i")) Then
            radi1 = radical.Text.Substring(0, l) & "è" & radical.Text.Substring(l + 1)
        Else
            radi1 = radical.Text
        End If
        ' For "pes" from "peser", the "e" is at index 1 = 3 - 2, which gives "pès" and peser =
        ' True. "chant" has no "e", so LastIndexOf returns -1 and the test fails.
        l = radical.Text.LastIndexOf("e")
        If l = radical.Text.Length - 2 Then
            radi2 = radical.Text.Substring(0, l) & "è" & radical.Text.Substring(l + 1)
            peser = True
        Else
            peser = False
            radi2 = radical.Text
        End If

        ' This overwrites any "é" to "è" result from above, so the stressed persons and the future
        ' tense's peser branch all see radi2.
        If peser Then radi1 = radi2 '2eme radical dans tous les cas quand le verbe comprend un e muet
    End Sub

End Class
