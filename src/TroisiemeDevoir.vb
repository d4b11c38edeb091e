''' <summary>
''' Builds a conjugation table for a verb by cutting the last five letters off its infinitive to get
''' a radical, then joining that radical to fixed ending lists for each tense. The verb comes either
''' from the Verbes list or, on activation, from ModuleTroisiemeGroupe.Aconjuguer; both paths fill
''' radical, participe and premiereL, which every tense button reads, so a verb must be loaded
''' before a tense is clicked. Simple-tense buttons write pronoun, radical and ending lines into the
''' Conjugaison rich text box and color the endings red. Compound-tense buttons write pronoun,
''' auxiliary and participle lines and color the auxiliaries blue.
''' </summary>
Public Class TroisiemeDevoir
    ''' <summary>
    ''' First character of the infinitive; if it is a, e, i, o, u or é, the first-person row uses
    ''' the elided "j'" instead of "je".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last ModuleTroisiemeGroupe.Aconjuguer value loaded on activation, so the form reloads only
    ''' when that value changes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tab-padded pronoun labels, indexed by person 0 to 5; index 6 holds the elided "j'" and
    ''' replaces index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}



    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to six characters, and the red-coloring offsets below depend on
        ' that fixed width.
        Dim Terminaison() As String = {"ois   ", "ois   ", "oit   ", "evons ", "evez  ", "oivent"}

        Dim Texte As String = ""
        Dim i As Integer = 0
        Do

            ' Elision applies only to the first row (i = 0), because only "je" elides.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            End If

            i = i + 1
        Loop While i <= 5


        Conjugaison.Text = Texte

        ' Starting at 1 makes the first search begin at position 2, and each later search resumes
        ' just past the previous line break.
        i = 1
        While i <> 0

            ' InStr is 1-based and returns 0 once no line break is left, which ends the loop after
            ' all six rows.
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then Exit While

            ' Each line ends in a single LF as read back from the rich text box, so the six
            ' characters just before it are the padded ending. For example, "je"+3 tabs+"d"+"ois
            ' " puts the LF at position 14, and Select(7, 6) covers exactly "ois   ".
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Imperfect endings are padded to seven characters, so the selection below reaches eight
        ' back from the line break and is seven long.
        Dim Terminaison() As String = {"evais  ", "evais  ", "evait  ", "evions ", "eviez  ", "evaient"}

        Dim Texte As String = ""
        Dim i As Integer = 0
        Do

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            End If

            i = i + 1
        Loop While i <= 5


        Conjugaison.Text = Texte

        i = 1
        While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then Exit While

            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' Future endings share the six-character width of the present, so the same offsets apply.
        Dim Terminaison() As String = {"evrai ", "evras ", "evra  ", "evrons", "evrez ", "evront"}

        Dim Texte As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            End If

            i = i + 1
        Loop While i <= 5


        Conjugaison.Text = Texte

        i = 1
        While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then Exit While

            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three rows with no pronouns, so no elision check is needed and each
        ' line is just radical plus an ending padded to five characters.
        Dim Terminaison() As String = {"ois  ", "evons", "evez "}

        Dim Texte As String = ""
        Dim i As Integer = 0
        Do

            Texte = Texte & radical.Text & Terminaison(i) & vbCrLf

            i = i + 1
        Loop While i <= 2


        Conjugaison.Text = Texte

        i = 1
        While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then Exit While

            ' With five-character endings, the selection starts six before the 1-based LF
            ' position.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' Simple-past endings are padded to five characters, which matches the offsets used
        ' further down.
        Dim Terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim Texte As String = ""
        Dim i As Integer = 0
        Do

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Texte = Texte & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            Else
                Texte = Texte & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbCrLf
            End If

            i = i + 1
        Loop While i <= 5


        Conjugaison.Text = Texte

        i = 1
        While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then Exit While

            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array shadows the field. Its first entry is already "j'", because every
        ' auxiliary here starts with a vowel.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""
        Dim i As Integer = 0
        Dim j As Integer

        Do

            ' Compound rows place the auxiliary and the participle after the pronoun column; the
            ' radical is not used.
            Texte = Texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf

            i = i + 1
        Loop While i <= 5

        Conjugaison.Text = Texte
        i = 1
        Dim lngth As Integer
        j = 0
        Do


            ' Each search starts just past the previous match, so repeated auxiliaries such as
            ' "avais " for the je and tu rows are found on their own lines in turn.
            i = InStr(i + 1, Conjugaison.Text, auxiliaire(j))
            lngth = auxiliaire(j).Length

            ' InStr gives a 1-based position, while Select takes a 0-based start, hence i - 1; the
            ' length includes the trailing space.
            Conjugaison.Select(i - 1, lngth)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5



    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Pluperfect auxiliaries; the first two are the same text, which the forward search
        ' handles.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""
        Dim i As Integer = 0
        Dim j As Integer

        Do

            Texte = Texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf

            i = i + 1
        Loop While i <= 5

        Conjugaison.Text = Texte
        i = 1
        Dim lngth As Integer
        j = 0
        Do


            i = InStr(i + 1, Conjugaison.Text, auxiliaire(j))
            lngth = auxiliaire(j).Length

            Conjugaison.Select(i - 1, lngth)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5

    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Past-anterior auxiliaries, colored blue with the same search as the other compound
        ' tenses.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""
        Dim i As Integer = 0
        Dim j As Integer

        Do

            Texte = Texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf

            i = i + 1
        Loop While i <= 5

        Conjugaison.Text = Texte
        i = 1
        Dim lngth As Integer
        j = 0
        Do


            i = InStr(i + 1, Conjugaison.Text, auxiliaire(j))
            lngth = auxiliaire(j).Length

            Conjugaison.Select(i - 1, lngth)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5

    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Future-anterior auxiliaries.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""
        Dim i As Integer = 0
        Dim j As Integer

        Do

            Texte = Texte & pronom(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf

            i = i + 1
        Loop While i <= 5

        Conjugaison.Text = Texte
        i = 1
        Dim lngth As Integer
        j = 0
        Do


            i = InStr(i + 1, Conjugaison.Text, auxiliaire(j))
            lngth = auxiliaire(j).Length

            Conjugaison.Select(i - 1, lngth)
            Conjugaison.SelectionColor = Color.Blue
            j = j + 1
        Loop While j <= 5

    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged

        ' Loading a verb from the list fills the same three values as activation does, so the last
        ' chosen source wins.
        Me.infinitif.Text = Me.Verbes.SelectedItem.ToString

        '--- Récuperer le radical
        '    ,l'infinitif sans ses 5 dernières lettres

        Me.radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' The participle is the radical plus "û". For example, "devoir" gives radical "d" and
        ' participle "dû", and "apercevoir" gives "aperc" and "apercû".
        Me.participe.Text = radical.Text & "û"

        ' Only the first character is kept, for the vowel test that selects "j'" in the simple
        ' tenses.
        Me.premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeDevoir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs every time the form is activated. It loads ModuleTroisiemeGroupe.Aconjuguer only
        ' when that value has changed, so a verb picked from the list is kept otherwise.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The new value is recorded before the fields are refilled, so later activations with the
        ' same value leave a list choice untouched.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        Me.infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        '--- Récuperer le radical
        '    ,l'infinitif sans ses 5 dernières lettres
        Me.radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        Me.participe.Text = radical.Text & "û"

        ' Same derivation as in the list handler, and it expects an infinitive of at least five
        ' characters.
        Me.premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
