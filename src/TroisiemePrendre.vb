''' <summary>
''' Builds French conjugation tables for an infinitive by cutting its last five characters to get a
''' stem and appending fixed endings for each tense. The stem, past participle and first letter are
''' loaded either when the form is activated with a new value of Aconjuguer or when a verb is picked
''' in Verbes. Each tense button writes one line per person into Conjugaison, then colours the
''' ending red or, for compound tenses, the auxiliary blue. The tense handlers read radical,
''' participe and premiereL, so one of the two loading handlers must run before them.
''' </summary>
Public Class TroisiemePrendre
    ''' <summary>
    ''' First character of the infinitive. The simple tenses compare it with a, e, i, o, u and é to
    ''' choose the elided first-person pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer that was last loaded into the form. Activated compares it with the
    ''' current value so that it reloads only on a change.
    ''' </summary>
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 hold the six persons, and index 6 holds the elided "j'" used only for the
    ''' first person before a vowel. The tabs pad each pronoun so that the verbs line up in one
    ''' column.
    ''' </summary>
    Dim pronom As String() = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded with spaces to six characters. This lets the colouring loop below
        ' select the same width on every line.
        Dim Terminaison As String() = {"ends  ", "ends  ", "end   ", "enons ", "enez  ", "ennent"}
        Dim PresentVerbe As String
        PresentVerbe = ""
        For i As Integer = 0 To 5
            ' Elision only applies to the first person (i = 0). Every other person always takes
            ' its usual pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                PresentVerbe = PresentVerbe + pronom(6) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            Else
                PresentVerbe = PresentVerbe + pronom(i) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            End If
        Next i

        Conjugaison.Text = PresentVerbe

        ' Colours each ending by finding each line break. The offsets assume that each break in
        ' Conjugaison.Text is a single vbLf, as a RichTextBox stores it. Example with "apprendre":
        ' "je " and three tabs (6 chars), "appr" and "ends  " give 16 characters, so InStr finds
        ' the vbLf at 17, and Select(10, 6) covers the 0-based positions 10 to 15, which hold the
        ' ending.
        Dim indice1 As Integer
        indice1 = 1
        Do While indice1 <> 0
            ' Each search starts just after the previous break, so each line is coloured once. The
            ' loop ends when InStr returns 0 after the last line.
            indice1 = InStr(indice1 + 1, Conjugaison.Text, vbLf)
            If indice1 = 0 Then Exit Do
            Conjugaison.Select(indice1 - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Imperfect endings are padded to seven characters, which is why the selection below uses
        ' an offset of 8 and a length of 7.
        Dim Terminaison As String() = {"enais  ", "enais  ", "enait  ", "enions ", "eniez  ", "enaient"}
        Dim ImparfaitVerbe As String
        ImparfaitVerbe = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ImparfaitVerbe = ImparfaitVerbe + pronom(6) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            Else
                ImparfaitVerbe = ImparfaitVerbe + pronom(i) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = ImparfaitVerbe
        Dim indice1 As Integer
        indice1 = 1
        Do While indice1 <> 0
            indice1 = InStr(indice1 + 1, Conjugaison.Text, vbLf)
            If indice1 = 0 Then Exit Do
            Conjugaison.Select(indice1 - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Future endings also have seven characters, so the colouring uses the same offsets as the
        ' imperfect.
        Dim Terminaison As String() = {"endrai ", "endras ", "endra  ", "endrons", "endrez ", "endront"}
        Dim FuturVerbe As String
        FuturVerbe = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                FuturVerbe = FuturVerbe + pronom(6) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            Else
                FuturVerbe = FuturVerbe + pronom(i) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = FuturVerbe
        Dim indice1 As Integer
        indice1 = 1
        Do While indice1 <> 0
            indice1 = InStr(indice1 + 1, Conjugaison.Text, vbLf)
            If indice1 = 0 Then Exit Do
            Conjugaison.Select(indice1 - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three forms and no pronouns. Its endings are five characters
        ' wide, matching Select(indice1 - 6, 5).
        Dim Terminaison As String() = {"ends ", "enons", "enez "}
        Dim ImperatifVerbe As String
        ImperatifVerbe = ""
        For i As Integer = 0 To 2
            ImperatifVerbe = ImperatifVerbe + radical.Text + Terminaison(i) + vbCrLf
        Next i
        Conjugaison.Text = ImperatifVerbe
        Dim indice1 As Integer
        indice1 = 1
        Do While indice1 <> 0
            indice1 = InStr(indice1 + 1, Conjugaison.Text, vbLf)
            If indice1 = 0 Then Exit Do
            Conjugaison.Select(indice1 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' The endings follow radical.Text directly. For example, "appr" + "is" gives "appris", and
        ' each ending is five characters wide for the colouring.
        Dim Terminaison As String() = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim radical1 As String
        radical1 = radical.Text.Substring(0, Len(radical.Text) - 1)
        Dim PasseSimpleVerbe As String
        PasseSimpleVerbe = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                PasseSimpleVerbe = PasseSimpleVerbe + pronom(6) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            Else
                PasseSimpleVerbe = PasseSimpleVerbe + pronom(i) + vbTab + radical.Text + Terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = PasseSimpleVerbe
        Dim indice1 As Integer
        indice1 = 1
        Do While indice1 <> 0
            indice1 = InStr(indice1 + 1, Conjugaison.Text, vbLf)
            If indice1 = 0 Then Exit Do
            Conjugaison.Select(indice1 - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Each auxiliary form carries a trailing space so the participle follows it. The colouring
        ' below searches for these exact strings.
        Dim auxiliaireAvoir As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first person is always "j'" here because every auxiliary form starts with a vowel.
        Dim pronom2 As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim longeurCouleur As Integer
        Dim PasseComposeVerbe As String
        PasseComposeVerbe = ""
        For i As Integer = 0 To 5
            PasseComposeVerbe = PasseComposeVerbe + pronom2(i) + vbTab + auxiliaireAvoir(i) + participe.Text + vbCrLf
        Next i

        Conjugaison.Text = PasseComposeVerbe

        Dim indice1 As Integer
        indice1 = 1
        ' Searches for each auxiliary in person order, starting after the previous match. A short
        ' form such as "a " is then found on its own line and not earlier in the text. Select uses
        ' indice1 - 1 because InStr is 1-based and Select is 0-based.
        For i As Integer = 0 To 5
            indice1 = InStr(indice1 + 1, Conjugaison.Text, auxiliaireAvoir(i))
            longeurCouleur = auxiliaireAvoir(i).Length
            Conjugaison.Select(indice1 - 1, longeurCouleur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Pluperfect auxiliary forms, with the same trailing space and the same blue colouring in
        ' person order.
        Dim avais As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom2 As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim longeurCouleur As Integer

        Dim PlusParfaitVerbe As String
        PlusParfaitVerbe = ""
        For i As Integer = 0 To 5
            PlusParfaitVerbe = PlusParfaitVerbe + pronom2(i) + vbTab + avais(i) + participe.Text + vbCrLf
        Next i

        Conjugaison.Text = PlusParfaitVerbe

        Dim indice1 As Integer
        indice1 = 1
        For i As Integer = 0 To 5
            indice1 = InStr(indice1 + 1, Conjugaison.Text, avais(i))
            longeurCouleur = avais(i).Length
            Conjugaison.Select(indice1 - 1, longeurCouleur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Past anterior auxiliary forms. The loop below colours them in the same way as the other
        ' compound tenses.
        Dim eus As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom2 As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim longeurCouleur As Integer

        Dim PasseAnterieurVerbe As String
        PasseAnterieurVerbe = ""
        For i As Integer = 0 To 5
            PasseAnterieurVerbe = PasseAnterieurVerbe + pronom2(i) + vbTab + eus(i) + participe.Text + vbCrLf
        Next i

        Conjugaison.Text = PasseAnterieurVerbe


        Dim indice1 As Integer
        indice1 = 1
        For i As Integer = 0 To 5
            indice1 = InStr(indice1 + 1, Conjugaison.Text, eus(i))
            longeurCouleur = eus(i).Length
            Conjugaison.Select(indice1 - 1, longeurCouleur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future perfect auxiliary forms, coloured by the same ordered search.
        Dim aurai As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom2 As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim longeurCouleur As Integer

        Dim FuturAnterieurVerbe As String
        FuturAnterieurVerbe = ""
        For i As Integer = 0 To 5
            FuturAnterieurVerbe = FuturAnterieurVerbe + pronom2(i) + vbTab + aurai(i) + participe.Text + vbCrLf
        Next i

        Conjugaison.Text = FuturAnterieurVerbe


        Dim indice1 As Integer
        indice1 = 1
        For i As Integer = 0 To 5
            indice1 = InStr(indice1 + 1, Conjugaison.Text, aurai(i))
            longeurCouleur = aurai(i).Length
            Conjugaison.Select(indice1 - 1, longeurCouleur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Loading from the list replaces whatever Activated loaded. Activated will not overwrite
        ' it until Aconjuguer changes.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last five characters, for example "apprendre" becomes "appr". An infinitive
        ' shorter than five characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' The participle is the stem plus "is", for example "appris". All compound tenses use it.
        participe.Text = radical.Text + "is"
        ' Substring(0, 1) throws on an empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemePrendre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. The display is then reset from
        ' Aconjuguer only when it has changed since the last load, so a verb picked in Verbes is
        ' kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The new value is recorded before the fields are reloaded. Later activations with the
        ' same value then leave the display alone.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives the stem, participle and first letter in the same way as
        ' Verbes_SelectedIndexChanged, so both loading paths give the tense handlers identical
        ' input.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text + "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
