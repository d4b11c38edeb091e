Public Class PremierGroupeEEer

    Dim peser As Boolean ' vrai si on doit peser le radical

    ''' <summary>
    ''' radi1 equals the plain stem when no vowel change applies.
    ''' </summary>
    Dim radi1 As String ' radical avec accent grave (si possible) 
    Dim radi2 As String ' radical avec accent aigu

    Dim premiereL As String 'première lettre de l'infinitif
    Dim dernierAconjuguer As String
    Dim derniereL As String 'dernière lettre de l'infinitif si celle-ci contient un point

    ''' <summary>
    ''' Index 6 is the elided j' used before a vowel. The tabs pad the pronouns so that the verb
    ''' forms line up in the box.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim term() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer

        For I = 0 To 2 'je, tu, il, elle, on

            ' Elision applies only to je, before a, e, i, o, u or é. h is not part of the test.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then

                conj = conj & pronom(6) & vbTab & radi1 & term(I) & vbNewLine 'ajouter à la chaine contenant le verbe à conjuguer
            Else
                conj = conj & pronom(I) & vbTab & radi1 & term(I) & vbNewLine   'ajouter à la chaine contenant le verbe à conjuguer
            End If

        Next

        ' nous and vous keep the é of the infinitive (cédons), while ils takes the è stem
        ' (cèdent).
        For I = 3 To 5 'nous, vous, ils, elles

            If I = 5 Then
                conj = conj & pronom(I) & vbTab & radi1 & term(I) & vbNewLine   'ajouter à la chaine contenant le verbe à conjuguer
            Else
                conj = conj & pronom(I) & vbTab & Radical.Text & term(I) & vbNewLine   'ajouter à la chaine contenant le verbe à conjuguer
            End If

        Next

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do Until pos = 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos Then
                ' Select(pos - 4, 3) colours the three characters just before each LF. Every
                ' ending in term must therefore be padded to exactly three characters, and each
                ' line break must count as one character in the box's text.
                Conjugaison.Select(pos - 4, 3)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim term() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer

        For I = 0 To 5  'je, tu, il, elle, on

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then

                conj = conj & pronom(6) & vbTab & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            Else

                conj = conj & pronom(I) & vbTab & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            End If

        Next

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do Until pos = 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos Then
                ' Select(pos - 6, 5) colours the five characters before each LF, so every entry of
                ' term must be padded to length 5.
                Conjugaison.Select(pos - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim term() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer

        For I = 0 To 5 'je, tu, il, elle, on

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then

                ' The è stem carries into the futur only for peser-type stems. é.er stems keep é
                ' in the futur (je céderai), hence Radical.Text otherwise.
                If peser Then

                    conj = conj & pronom(6) & vbTab & radi1 & term(I) & vbNewLine  ' ajouter à la chaine contenant le verbe à conjuguer

                Else

                    conj = conj & pronom(6) & vbTab & Radical.Text & term(I) & vbNewLine  ' ajouter à la chaine contenant le verbe à conjuguer

                End If

            Else

                If peser Then

                    conj = conj & pronom(I) & vbTab & radi1 & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

                Else

                    conj = conj & pronom(I) & vbTab & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

                End If

            End If

        Next

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do Until pos = 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos Then
                ' Same five-character rule as in the imparfait: every futur ending is padded to
                ' length 5.
                Conjugaison.Select(pos - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim term() As String = {"e  ", "ons", "ez "}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer

        For I = 0 To 2  'pas de tu, de nous, de vous

            If I = 0 Then

                ' Only the singular takes the è stem (cède). The lines carry no pronoun, and the
                ' colouring depends only on the LF positions.
                conj = conj & radi1 & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            Else
                conj = conj & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            End If

        Next

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do Until pos = 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos Then
                ' Three-character rule as in the present: each imperative ending is padded to
                ' length 3.
                Conjugaison.Select(pos - 4, 3)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' The passé simple keeps the plain stem for every person.
        Dim term() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer


        For I = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then

                conj = conj & pronom(6) & vbTab & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            Else

                conj = conj & pronom(I) & vbTab & Radical.Text & term(I) & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer

            End If

        Next

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Do Until pos = 0
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)
            If pos Then
                ' Five-character rule again; "a    " carries four spaces for that reason.
                Conjugaison.Select(pos - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub


    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Eight entries, not six, because elle and elles get their own lines for agreement. The
        ' indexes line up with the local pronom.
        Dim term() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        ' This local array hides the class-level pronom inside this handler.
        Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim auxavoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' With avoir every line uses pronomcrochet. Its first entry is j' because the avoir forms
        ' begin with a vowel.
        Dim pronomcrochet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer
        Dim I As Integer

        ' An infinitive ending in "*" marks a verb taking être. The participle then agrees with
        ' the subject: +e for elle, +s for nous, vous and ils, +es for elles.
        If derniereL <> "*" Then
            For I = 0 To 5
                conj = conj & pronomcrochet(I) & vbTab & auxavoir(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
        Else
            For I = 0 To 2
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(3) & vbTab & term(3) & participe.Text & "e" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            For I = 4 To 6
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & "s" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(7) & vbTab & term(7) & participe.Text & "es" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
        End If

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Dim lg As Integer
        If derniereL <> "*" Then
            For I = 0 To 5
                ' Each search starts one past the previous match, so repeated forms such as est
                ' and sont land on successive lines. The entries of auxavoir and term must follow
                ' the line order.
                pos = InStr(pos + 1, Conjugaison.Text, auxavoir(I))
                lg = auxavoir(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For I = 0 To 7
                pos = InStr(pos + 1, Conjugaison.Text, term(I))
                lg = term(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub


    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim term() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        ' j' here, because every imperfect form of être begins with é.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        Dim auxavoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomcrochet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer
        Dim I As Integer

        If derniereL <> "*" Then
            For I = 0 To 5
                conj = conj & pronomcrochet(I) & vbTab & auxavoir(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
        Else
            For I = 0 To 2
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(3) & vbTab & term(3) & participe.Text & "e" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            For I = 4 To 6
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & "s" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(7) & vbTab & term(7) & participe.Text & "es" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
        End If

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Dim lg As Integer
        If derniereL <> "*" Then
            For I = 0 To 5
                pos = InStr(pos + 1, Conjugaison.Text, auxavoir(I))
                lg = auxavoir(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For I = 0 To 7
                pos = InStr(pos + 1, Conjugaison.Text, term(I))
                lg = term(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub


    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim term() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        Dim auxavoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomcrochet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer
        Dim I As Integer

        If derniereL <> "*" Then
            For I = 0 To 5
                conj = conj & pronomcrochet(I) & vbTab & auxavoir(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
        Else
            For I = 0 To 2
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(3) & vbTab & term(3) & participe.Text & "e" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            For I = 4 To 6
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & "s" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(7) & vbTab & term(7) & participe.Text & "es" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
        End If

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Dim lg As Integer
        If derniereL <> "*" Then
            For I = 0 To 5
                pos = InStr(pos + 1, Conjugaison.Text, auxavoir(I))
                lg = auxavoir(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For I = 0 To 7
                pos = InStr(pos + 1, Conjugaison.Text, term(I))
                lg = term(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub


    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim term() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}

        Dim auxavoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomcrochet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim conj As String = "" ' chaine contenant le verbe à conjuguer
        Dim I As Integer

        If derniereL <> "*" Then
            For I = 0 To 5
                conj = conj & pronomcrochet(I) & vbTab & auxavoir(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
        Else
            For I = 0 To 2
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(3) & vbTab & term(3) & participe.Text & "e" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            For I = 4 To 6
                conj = conj & pronom(I) & vbTab & term(I) & participe.Text & "s" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
            Next
            conj = conj & pronom(7) & vbTab & term(7) & participe.Text & "es" & vbNewLine ' ajouter à la chaine contenant le verbe à conjuguer
        End If

        Conjugaison.Text = conj
        Dim pos As Integer = 1
        Dim lg As Integer
        If derniereL <> "*" Then
            For I = 0 To 5
                pos = InStr(pos + 1, Conjugaison.Text, auxavoir(I))
                lg = auxavoir(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        Else
            For I = 0 To 7
                pos = InStr(pos + 1, Conjugaison.Text, term(I))
                lg = term(I).Length
                Conjugaison.Select(pos - 1, lg)
                Conjugaison.SelectionColor = Color.Blue
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs on every activation, but the labels and stems are rebuilt from AconjuguerG1
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub PremierGroupeN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1

        ' AconjuguerG1 holds the verb to show, optionally followed by "*". The star is left off
        ' the label and kept in derniereL.
        Dim verbe As String = AconjuguerG1
        derniereL = verbe.Substring(Len(verbe) - 1, 1) 'extraire la terminaison de l'infinitif

        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Len(AconjuguerG1) - 1)
        Else
            infinitif.Text = verbe
        End If
        ' Drops the two-letter "er" ending: céder → céd, giving the participle cédé.
        Radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'radical de l'infinitif
        participe.Text = Radical.Text & "é"

        premiereL = infinitif.Text.Substring(0, 1)

        Dim pos As Integer = Radical.Text.LastIndexOf("é")
        Dim dernierpossible = Radical.Text.Substring(Radical.Text.Length - 1)

        ' The stem takes è when its last é is second from the end (céd → cèd), or third from the
        ' end and the stem does not end in i (régl → règl). A stem such as appréci keeps é.
        If pos >= 0 And (pos = Radical.Text.Length - 2 Or (pos = Radical.Text.Length - 3 And dernierpossible <> "i")) Then

            radi1 = Radical.Text.Substring(0, pos) & "è" & Radical.Text.Substring(pos + 1) ' terminaison avec è accent grave
        Else
            radi1 = Radical.Text
        End If

        ' An unaccented e second from the end of the stem (pes from peser) also turns into è. é is
        ' a distinct character and never matches here.
        pos = Radical.Text.LastIndexOf("e")

        If pos = Radical.Text.Length - 2 Then   'pesé
            radi2 = Radical.Text.Substring(0, pos) & "è" & Radical.Text.Substring(pos + 1) 'terminaison avec è accent grave
            peser = True
        Else
            peser = False
            radi2 = Radical.Text
        End If

        ' When peser is set, radi1 becomes the è stem, so the present, the imperative and the
        ' futur all use it (je pèse, je pèserai).
        If peser Then radi1 = radi2


    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' List entries carry no "*". derniereL and peser are set here from the picked verb, so
        ' compound tenses and the futur follow it.
        Dim verbe As String = Verbes.SelectedItem.ToString().Trim(" "c) 'nom d'un verbe dans la liste
        infinitif.Text = verbe

        Radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'radical de l'infinitif
        participe.Text = Radical.Text & "é"

        premiereL = infinitif.Text.Substring(0, 1)  'extraire la première lettre de l'infinitif

        Dim pos As Integer = Radical.Text.LastIndexOf("é")
        Dim dernierpossible = Radical.Text.Substring(Radical.Text.Length - 1)


        If pos >= 0 And (pos = Radical.Text.Length - 2 Or (pos = Radical.Text.Length - 3 And dernierpossible <> "i")) Then

            radi1 = Radical.Text.Substring(0, pos) & "è" & Radical.Text.Substring(pos + 1) 'terminaison avec è accent grave
        Else
            radi1 = Radical.Text
        End If

        derniereL = verbe.Substring(Len(verbe) - 1, 1) 'extraire la terminaison de l'infinitif

        pos = Radical.Text.LastIndexOf("e")

        If pos = Radical.Text.Length - 2 Then   'pesé
            radi2 = Radical.Text.Substring(0, pos) & "è" & Radical.Text.Substring(pos + 1) 'terminaison avec è accent grave
            peser = True
        Else
            peser = False
            radi2 = Radical.Text
        End If

        If peser Then radi1 = radi2

    End Sub
End Class
