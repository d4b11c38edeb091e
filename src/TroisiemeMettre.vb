Imports System.Math
Public Class TroisiemeMettre
    ''' <summary>
    ''' Holds the first letter of the infinitive. The simple tenses test it to write j' instead of
    ''' je before a vowel or é.
    ''' </summary>
    Dim premiereL As String 'pour zoomer sur les premieres lettres de infinitif pour traiter les premieres personnes
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons, and index 6 is the elided j' used in place of index
    ''' 0. The tabs pad the shorter pronouns so the endings line up; "il, elle, on " is already wide
    ''' enough.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab} 'tableau de pronom personnel
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim terminaison(5) As String
        ' Every ending is padded with spaces to 6 characters, the width coloured below. Changing
        ' an ending without keeping that width moves the red selection.
        terminaison(0) = "ets   "
        terminaison(1) = "ets   "
        terminaison(2) = "et    "
        terminaison(3) = "ettons"
        terminaison(4) = "ettez "
        terminaison(5) = "ettent"
        Dim i As Integer
        Dim txtConcat As String
        txtConcat = ""
        For i = 0 To 5
            ' Only the first person elides: "admettre" gives "j'admets" but "tu admets".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' on est dans le cas du "j'0
                txtConcat &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener j' radical et desinence
            Else
                'on est dans le cas du je, tu, il, et c'est bon
                txtConcat &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener 'je-tu-il' radical et desinence
            End If
        Next
        ' Assigning Text replaces the content, so the colouring of the previous tense is gone
        ' before red is applied.
        Conjugaison.Text = txtConcat 'affecter la chaine de caractere concatenee a l'objet Conjugaison
        Dim j As Integer
        j = 1
        ' The loop runs while j is not zero and leaves through Exit Do once InStr finds no more
        ' line feeds.
        Do While (j)
            j = InStr(j + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If j = 0 Then Exit Do
            ' InStr is 1-based and Select is 0-based, and the offset counts each line break as a
            ' single line feed, so j - 7 starts the 6 characters just before it. With "mettre",
            ' the first line holds 13 characters, the line feed is found at j = 14, and Select(7,
            ' 6) covers "ets   ".
            Conjugaison.Select(j - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim terminaison(5) As String
        ' Padded to 8 characters, the width of "ettaient", to match the selection below.
        terminaison(0) = "ettais  "
        terminaison(1) = "ettais  "
        terminaison(2) = "ettait  "
        terminaison(3) = "ettions "
        terminaison(4) = "ettiez  "
        terminaison(5) = "ettaient"

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' on est dans le cas du "j'0
                txtConcat &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener j' radical et desinence
            Else
                'on est dans le cas du je, tu, il, et c'est bon
                txtConcat &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener 'je-tu-il' radical et desinence
            End If
        Next

        Conjugaison.Text = txtConcat

        Dim j As Integer
        j = 1
        Do While (j)
            j = InStr(j + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If j = 0 Then Exit Do
            ' Same scheme as the present with a width of 8.
            Conjugaison.Select(j - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim terminaison(5) As String
        ' Padded to 7 characters, the width of "ettrons" and "ettront".
        terminaison(0) = "ettrai "
        terminaison(1) = "ettras "
        terminaison(2) = "ettra  "
        terminaison(3) = "ettrons"
        terminaison(4) = "ettrez "
        terminaison(5) = "ettront"

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' on est dans le cas du "j'0
                txtConcat &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener j' radical et desinence
            Else
                'on est dans le cas du je, tu, il, et c'est bon
                txtConcat &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener 'je-tu-il' radical et desinence
            End If
        Next

        Conjugaison.Text = txtConcat

        Dim j As Integer
        j = 1
        Do While (j)
            j = InStr(j + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative has only three persons (tu, nous, vous) and shows no pronouns, so there is no
    ''' elision test.
    ''' </summary>
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim terminaison(2) As String
        terminaison(0) = "ets   "
        terminaison(1) = "ettons"
        terminaison(2) = "ettez "

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 2
            txtConcat &= radical.Text & terminaison(i) & vbCrLf  'concatener radical et desinence
        Next

        Conjugaison.Text = txtConcat

        Dim j As Integer
        j = 1
        Do While (j)
            j = InStr(j + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim terminaison(5) As String
        ' Padded to 5 characters, the width of "irent". The radical plus "is" gives "mis".
        terminaison(0) = "is   "
        terminaison(1) = "is   "
        terminaison(2) = "it   "
        terminaison(3) = "îmes "
        terminaison(4) = "îtes "
        terminaison(5) = "irent"
        Dim radicalPS As String
        radicalPS = radical.Text.Substring(0, Len(radical.Text) - 1)

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                ' on est dans le cas du "j'0
                txtConcat &= pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener j' radical et desinence
            Else
                'on est dans le cas du je, tu, il, et c'est bon
                txtConcat &= pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf  'concatener 'je-tu-il' radical et desinence
            End If
        Next

        Conjugaison.Text = txtConcat

        Dim j As Integer
        j = 1
        Do While (j)
            j = InStr(j + 1, Conjugaison.Text, vbLf, vbBinaryCompare)
            If j = 0 Then Exit Do
            ' Width 5, matching the padded endings.
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim terminaison(5) As String
        ' This local array hides the class field. The first person is always "j' " because every
        ' auxiliary used here begins with a vowel.
        Dim pronom(5) As String
        ' The trailing space separates the auxiliary from the participle and is included in the
        ' blue highlight.
        terminaison(0) = "ai "
        terminaison(1) = "as "
        terminaison(2) = "a "
        terminaison(3) = "avons "
        terminaison(4) = "avez "
        terminaison(5) = "ont "
        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            txtConcat &= pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf  'concatener pronom, auxiliaire et participe
        Next

        Conjugaison.Text = txtConcat
        Dim j As Integer
        j = 1
        Dim k As Integer
        For i = 0 To 5
            ' Each search starts one past the previous match, so a repeated auxiliary such as
            ' "avais " or "eus " lands on the next line. The order of terminaison must follow the
            ' line order.
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            k = terminaison(i).Length
            ' j - 1 converts InStr's 1-based position to Select's 0-based index.
            Conjugaison.Select(j - 1, k)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim terminaison(5) As String
        Dim pronom(5) As String
        terminaison(0) = "avais "
        terminaison(1) = "avais "
        terminaison(2) = "avait "
        terminaison(3) = "avions "
        terminaison(4) = "aviez "
        terminaison(5) = "avaient "
        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            txtConcat &= pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf  'concatener pronom, auxiliaire et participe
        Next

        Conjugaison.Text = txtConcat
        Dim j As Integer
        j = 1
        Dim k As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            k = terminaison(i).Length
            Conjugaison.Select(j - 1, k)
            Conjugaison.SelectionColor = Color.Blue
        Next

    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim terminaison(5) As String
        Dim pronom(5) As String
        terminaison(0) = "eus "
        terminaison(1) = "eus "
        terminaison(2) = "eut "
        terminaison(3) = "eûmes "
        terminaison(4) = "eûtes "
        terminaison(5) = "eurent "
        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            txtConcat &= pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf  'concatener pronom, auxiliaire et participe
        Next

        Conjugaison.Text = txtConcat
        Dim j As Integer
        j = 1
        Dim k As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            k = terminaison(i).Length
            Conjugaison.Select(j - 1, k)
            Conjugaison.SelectionColor = Color.Blue
        Next


    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim terminaison(5) As String
        Dim pronom(5) As String
        terminaison(0) = "aurai "
        terminaison(1) = "auras "
        terminaison(2) = "aura "
        terminaison(3) = "aurons "
        terminaison(4) = "aurez "
        terminaison(5) = "auront "
        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        Dim i As Integer
        Dim txtConcat As String

        txtConcat = ""

        For i = 0 To 5
            txtConcat &= pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf  'concatener pronom, auxiliaire et participe
        Next

        Conjugaison.Text = txtConcat
        Dim j As Integer
        j = 1
        Dim k As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, terminaison(i), vbBinaryCompare)
            k = terminaison(i).Length
            Conjugaison.Select(j - 1, k)
            Conjugaison.SelectionColor = Color.Blue
        Next


    End Sub

    Private Sub radical_Click(sender As Object, e As EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString 'Selectionner et afficher le verbe à conjuger

        ' Removes the five letters of "ettre": "promettre" gives "prom" and then the participle
        ' "promis". An infinitive shorter than five characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)  'Identifier le radical

        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1) ' extraire la premiere lettre de infinitf
    End Sub

    Private Sub TroisiemeMettre_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so the verb shown returns to Aconjuguer
        ' only when it has changed since the last load, so a verb picked in Verbes is kept.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer  'affichage par defaut et active du verbe à conjuguer instancié de ModuleTroisiemeGroupe

        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)  'Identification du radical par etracton de l'infinitif
        participe.Text = radical.Text & "is" ' identification du participe passé
        premiereL = infinitif.Text.Substring(0, 1)   ' extraire la premiere lettre de infinitf

    End Sub
End Class
