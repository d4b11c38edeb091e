''' <summary>
''' A form that conjugates French first-group verbs ending in -ger, loading the verb either from a
''' selection in the Verbes list or from AconjuguerG1 when the form is activated. Both loaders
''' derive the shared fields radical, participe, premiereL and radi1, and every tense button reads
''' them, so a verb must be loaded before any tense is shown. Each tense handler builds one line per
''' person into Conjugaison and then colours part of each line. Simple tenses colour the ending red.
''' Compound tenses colour the auxiliary blue.
''' </summary>
Public Class PremierGroupeGer
    ''' <summary>
    ''' Stem used where the verb's final stem "é" becomes "è", such as "protèg" for "protéger". For
    ''' verbs without that pattern it equals radical.Text.
    ''' </summary>
    Dim radi1 As String
    ''' <summary>
    ''' First letter of the infinitive, tested against a, e, i, o, u and é to choose the elided "j'
    ''' " for the first person.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of AconjuguerG1 last loaded by the Activated handler.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronoun column, padded with tabs so the verb forms line up. Index 6 holds the elided "j' "
    ''' that replaces index 0 before a vowel; the compound tenses declare their own local copy
    ''' instead.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab,
                              "tu " & vbTab & vbTab,
                              "il, elle, on ",
                              "nous " & vbTab,
                              "vous " & vbTab,
                              "ils, elles " & vbTab,
                              "j' " & vbTab & vbTab}


    ''' <summary>
    ''' Builds the present tense. The three singular persons and "ils" use radi1, while "nous" and
    ''' "vous" use radical.Text, so "protéger" gives protège, protèges, protège, protégeons,
    ''' protégez, protègent.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles present.Click

        ' Every ending is padded to four characters so the fixed-width red selection below always
        ' covers exactly the ending. The "e" in "eons" keeps the g soft, as in "mangeons".
        Dim terminai() As String = {"e   ", "es  ", "e   ", "eons", "ez  ", "ent "}


        'On commence avec le sujet je:

        Dim i As Integer
        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        'Boucle sur les autres valeurs:
        For j As Integer = 0 To 2
            ' Elision applies only to the first person, so a verb such as "échanger" gets "j'
            ' échange" while the other persons keep their normal pronouns.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texteCon &= pronom(6) & vbTab & radi1 & terminai(j) & vbCrLf
            Else
                texteCon &= pronom(j) & vbTab & radi1 & terminai(j) & vbCrLf
            End If
        Next

        ' Index 5 ("ils, elles") takes the accented stem radi1, while indexes 3 and 4 keep the
        ' plain radical.
        For i = 3 To 5
            If i = 5 Then
                texteCon &= pronom(i) & vbTab & radi1 & terminai(i) & vbCrLf
            Else
                texteCon &= pronom(i) & vbTab & radical.Text & terminai(i) & vbCrLf
            End If

        Next

        Conjugaison.Text = texteCon
        ' Starting at 1 makes the first search begin at the second character. Each later search
        ' starts just past the previous line feed, and the loop stops when InStr returns 0.
        ' Because every line, including the last, ends with vbCrLf, every line gets coloured.
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then
                Exit Do

            End If

            ' InStr gives the 1-based index of the line feed. Conjugaison is a RichTextBox, whose
            ' Text reports each line break as a single LF, so the four characters just before it
            ' start at 0-based position - 5.
            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the imperfect. All six persons use radical.Text, for example "mangeais" and
    ''' "mangions", with the "e" kept only before a or ai.
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to six characters, the length of "eaient", to match the selection
        ' width used below.
        Dim terminai() As String = {"eais  ", "eais  ", "eait  ", "ions  ", "iez   ", "eaient"}


        'On commence avec le sujet je:

        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        'Boucle sur les autres valeurs:
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texteCon &= pronom(6) & vbTab & radical.Text & terminai(j) & vbCrLf
            Else
                texteCon &= pronom(j) & vbTab & radical.Text & terminai(j) & vbCrLf
            End If
        Next

        Conjugaison.Text = texteCon
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then
                Exit Do

            End If

            ' Selects the six-character padded ending before each line feed, with the same offset
            ' rule as the present tense.
            Conjugaison.Select(position - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the simple future on radical.Text with five-character endings such as "erai " and
    ''' "eront", so "manger" gives "mangerai".
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminai() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}


        'On commence avec le sujet je:

        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        'Boucle sur les autres valeurs:
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texteCon &= pronom(6) & vbTab & radical.Text & terminai(j) & vbCrLf
            Else
                texteCon &= pronom(j) & vbTab & radical.Text & terminai(j) & vbCrLf
            End If
        Next



        Conjugaison.Text = texteCon
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then
                Exit Do

            End If

            ' Five-character ending, so the selection starts six characters before each line feed.
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the imperative with three lines and no pronouns. The singular uses radi1, while
    ''' "nous" and "vous" use radical.Text, so "protéger" gives protège, protégeons, protégez.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim terminai() As String = {"e   ", "eons", "ez  "}


        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison

        Dim texteCon As String
        texteCon = ""
        'Boucle sur les autres valeurs:
        For j As Integer = 0 To 2
            If j = 0 Then
                texteCon &= radi1 & terminai(j) & vbCrLf
            Else
                texteCon &= radical.Text & terminai(j) & vbCrLf
            End If
        Next

        Conjugaison.Text = texteCon

        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then
                Exit Do

            End If

            Conjugaison.Select(position - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the passé simple. Endings are padded to five characters, and "èrent" carries the
    ''' grave accent itself, giving "mangeai" and "mangèrent" from radical.Text.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminai() As String = {"eai  ", "eas  ", "ea   ", "eâmes", "eâtes", "èrent"}


        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison

        'On commence avec le sujet je:
        Dim texteCon As String
        texteCon = ""
        'Boucle sur les autres valeurs:
        For j As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                texteCon &= pronom(6) & vbTab & radical.Text & terminai(j) & vbCrLf
            Else
                texteCon &= pronom(j) & vbTab & radical.Text & terminai(j) & vbCrLf
            End If
        Next

        Conjugaison.Text = texteCon
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If position = 0 Then
                Exit Do

            End If

            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the passé composé as pronoun, auxiliary "avoir" and participle. The local pronom
    ''' shadows the field and starts with "j' " because every auxiliary form begins with a vowel.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        ' Each auxiliary form includes its trailing space, which separates it from the participle
        ' and is also coloured.
        Dim terminai() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronom() As String = {"j' " & vbTab & vbTab,
                              "tu " & vbTab & vbTab,
                              "il, elle, on ",
                              "nous " & vbTab,
                              "vous " & vbTab,
                              "ils, elles " & vbTab}


        'On commence avec le sujet je:
        Dim position As Integer
        Dim i As Integer
        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        ' The participle is read from the participe field set when the verb was loaded, for
        ' example "mangé".
        Dim participeDu As String = participe.Text


        'Boucle sur les autres valeurs:
        For i = 0 To 5
            texteCon &= pronom(i) & vbTab & terminai(i) & participeDu & vbCrLf
        Next

        Conjugaison.Text = texteCon
        position = 1
        Dim longueurAuxiliaire As Integer
        For i = 0 To 5

            ' Each search begins one character past the previous match, so the six auxiliaries are
            ' found in line order. The 1-based InStr result minus 1 gives the 0-based start for
            ' Select.
            position = InStr(position + 1, Conjugaison.Text, terminai(i), CompareMethod.Binary)
            longueurAuxiliaire = terminai(i).Length
            Conjugaison.Select(position - 1, longueurAuxiliaire)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    ''' <summary>
    ''' Builds the plus-que-parfait with the same line and highlighting scheme as the passé composé,
    ''' using the imperfect of "avoir".
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminai() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab,
                              "tu " & vbTab & vbTab,
                              "il, elle, on ",
                              "nous " & vbTab,
                              "vous " & vbTab,
                              "ils, elles " & vbTab}


        'On commence avec le sujet je:
        Dim position As Integer
        Dim i As Integer
        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        Dim participeDu As String = participe.Text


        'Boucle sur les autres valeurs:
        For i = 0 To 5
            texteCon &= pronom(i) & vbTab & terminai(i) & participeDu & vbCrLf
        Next

        Conjugaison.Text = texteCon
        position = 1
        Dim longueurAuxiliaire As Integer
        For i = 0 To 5

            position = InStr(position + 1, Conjugaison.Text, terminai(i), CompareMethod.Binary)
            longueurAuxiliaire = terminai(i).Length
            Conjugaison.Select(position - 1, longueurAuxiliaire)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Builds the passé antérieur with the same scheme, using the passé simple of "avoir" ("eus",
    ''' "eûmes", and so on).
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim terminai() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab,
                              "tu " & vbTab & vbTab,
                              "il, elle, on ",
                              "nous " & vbTab,
                              "vous " & vbTab,
                              "ils, elles " & vbTab}


        'On commence avec le sujet je:
        Dim position As Integer
        Dim i As Integer
        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        Dim participeDu As String = participe.Text


        'Boucle sur les autres valeurs:
        For i = 0 To 5
            texteCon &= pronom(i) & vbTab & terminai(i) & participeDu & vbCrLf
        Next

        Conjugaison.Text = texteCon
        position = 1
        Dim longueurAuxiliaire As Integer
        For i = 0 To 5

            position = InStr(position + 1, Conjugaison.Text, terminai(i), CompareMethod.Binary)
            longueurAuxiliaire = terminai(i).Length
            Conjugaison.Select(position - 1, longueurAuxiliaire)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Builds the futur antérieur with the same scheme, using the future of "avoir".
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim terminai() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab,
                              "tu " & vbTab & vbTab,
                              "il, elle, on ",
                              "nous " & vbTab,
                              "vous " & vbTab,
                              "ils, elles " & vbTab}


        'On commence avec le sujet je:
        Dim position As Integer
        Dim i As Integer
        'Déclaration et Initialisation (vide) du résultat final contenant le text de conjugaison
        Dim texteCon As String
        texteCon = ""
        Dim participeDu As String = participe.Text


        'Boucle sur les autres valeurs:
        For i = 0 To 5
            texteCon &= pronom(i) & vbTab & terminai(i) & participeDu & vbCrLf
        Next

        Conjugaison.Text = texteCon
        position = 1
        Dim longueurAuxiliaire As Integer
        For i = 0 To 5

            position = InStr(position + 1, Conjugaison.Text, terminai(i), CompareMethod.Binary)
            longueurAuxiliaire = terminai(i).Length
            Conjugaison.Select(position - 1, longueurAuxiliaire)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub


    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        ' Only spaces are trimmed from the selected list item before it becomes the infinitive.
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        ' Removes the final "er" to get the stem, so "manger" gives "mang". An infinitive shorter
        ' than two characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        ' Only the first character is kept, so the vowel test for elision sees a single letter.
        premiereL = infinitif.Text.Substring(0, 1)

        ' When the last "é" in the stem is the second or third character from the end, it becomes
        ' "è". For "protéger", the stem "protég" has length 6 and "é" at index 4, which is 6 - 2,
        ' so radi1 becomes "protèg". With no "é", LastIndexOf returns -1 and radi1 is the plain
        ' stem.
        Dim i As Integer = radical.Text.LastIndexOf("é")
        If i >= 0 And (i = radical.Text.Length - 2 Or i = radical.Text.Length - 3) Then
            radi1 = radical.Text.Substring(0, i) & "è" & radical.Text.Substring(i + 1)
        Else
            radi1 = radical.Text
        End If

    End Sub

    ''' <summary>
    ''' Because of the change check, a verb picked from Verbes after the last load stays displayed
    ''' when the form is reactivated, until AconjuguerG1 holds a different value.
    ''' </summary>
    Private Sub PremierGroupeGer_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation but reloads the verb from AconjuguerG1 only when that
        ' value has changed since the last load. The derivation below must stay identical to the
        ' one in Verbes_SelectedIndexChanged.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        ' The value is recorded before loading, so later activations with the same value return at
        ' the check above.
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)

        Dim i As Integer = radical.Text.LastIndexOf("é")
        If i >= 0 And (i = radical.Text.Length - 2 Or i = radical.Text.Length - 3) Then
            radi1 = radical.Text.Substring(0, i) & "è" & radical.Text.Substring(i + 1)
        Else
            radi1 = radical.Text
        End If
    End Sub
End Class
