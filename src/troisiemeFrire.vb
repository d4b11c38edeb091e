''' <summary>
''' Conjugates a French verb in a form, using the last three letters of the infinitive as the part
''' to replace. Picking a verb in the Verbes list, or activating the form with a new Aconjuguer
''' value, fills infinitif, radical (the infinitive minus its last three characters), participe
''' (radical plus "it") and premiereL (its first character). Each tense button then reads those
''' fields, builds one line per person into Conjugaison and colours part of each line. Simple tenses
''' colour fixed-width endings red, and compound tenses colour the auxiliary blue. For "frire" only
''' the first three persons are built, or one imperative form.
''' </summary>
Public Class TroisiemeFrire
    Dim premiereL As String
    ''' <summary>
    ''' Holds the last Aconjuguer value handled on activation, so the labels are not rebuilt when it
    ''' has not changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 is the elided form, used in place of index 0 when the verb starts with a vowel; the
    ''' tabs and spaces line up the column.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to five characters so the colouring loop can select a fixed width
        ' just before each line break.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            ' For "frire" the loop stops after the third person singular.
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            ' Elision applies only to the first person; the vowel test covers a, e, i, o, u and é
            ' and no other letters.
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                phrase = phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Do
            ' The offsets hold only if each vbCrLf is stored as a single line feed, as a
            ' RichTextBox does. InStr is 1-based, so a line feed found at T sits at 0-based T-1
            ' and the five-character ending fills 0-based T-6 to T-2. Each search starts past the
            ' previous find, and the loop ends when InStr returns 0.
            T = InStr(T + 1, Conjugaison.Text, vbLf)
            If T = 0 Then Exit Do
            Conjugaison.Select(T - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' These endings are padded to seven characters ("isaient" is the longest), which is why
        ' the selection below uses T-8 and a length of 7.
        Dim terminaison() As String = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                phrase = phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Do
            T = InStr(T + 1, Conjugaison.Text, vbLf)
            If T = 0 Then Exit Do
            Conjugaison.Select(T - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' These are also padded to five characters, so the colouring keeps the same offsets as the
        ' present tense.
        Dim terminaison() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                phrase = phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Do
            T = InStr(T + 1, Conjugaison.Text, vbLf)
            If T = 0 Then Exit Do
            Conjugaison.Select(T - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three forms and no pronouns, so each line is only radical plus
        ' ending.
        Dim terminaison() As String = {"is   ", "isons", "isez "}
        Dim phrase As String = ""
        For i As Integer = 0 To 2
            ' For "frire" only the first form, "fris", is built.
            If (infinitif.Text = "frire") And i > 0 Then Exit For
            phrase = phrase & "" & radical.Text & terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Do
            T = InStr(T + 1, Conjugaison.Text, vbLf)
            If T = 0 Then Exit Do
            Conjugaison.Select(T - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' The padding is five characters again, so the five-character red selection still lines
        ' up.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
                phrase = phrase & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                phrase = phrase & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Do
            T = InStr(T + 1, Conjugaison.Text, vbLf)
            If T = 0 Then Exit Do
            Conjugaison.Select(T - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        ' Here the auxiliary is coloured rather than an ending; its forms have different lengths
        ' and are found by searching, not by offset.
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field and always uses "j'", because the next word is a form
        ' of avoir, which starts with a vowel.
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            phrase = phrase & pronom(i) & vbTab & terminaison(i) & "" & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Dim lg As Integer
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            ' The search starts just after the previous match, so the repeated "ai"/"as" letters
            ' or identical forms are found on the right line. InStr's 1-based result becomes the
            ' 0-based start with T - 1.
            T = InStr(T + 1, Conjugaison.Text, terminaison(i))
            lg = terminaison(i).Length
            Conjugaison.Select(T - 1, lg)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' "avais " appears twice, and starting each search after the previous match gives the
        ' second line its own occurrence.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            phrase = phrase & pronom(i) & vbTab & terminaison(i) & "" & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Dim lg As Integer
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            T = InStr(T + 1, Conjugaison.Text, terminaison(i))
            lg = terminaison(i).Length
            Conjugaison.Select(T - 1, lg)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same pattern with the past-historic auxiliary. "eus " is repeated for je and tu and is
        ' told apart by the advancing search start.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            phrase = phrase & pronom(i) & vbTab & terminaison(i) & "" & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Dim lg As Integer
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            T = InStr(T + 1, Conjugaison.Text, terminaison(i))
            lg = terminaison(i).Length
            Conjugaison.Select(T - 1, lg)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same pattern with the future auxiliary forms, each followed by a space before the
        ' participle.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            phrase = phrase & pronom(i) & vbTab & terminaison(i) & "" & participe.Text & vbCrLf
        Next
        Conjugaison.Text = phrase
        Dim T As Integer = 1
        Dim lg As Integer
        For i As Integer = 0 To 5
            If (infinitif.Text = "frire") And i > 2 Then Exit For
            T = InStr(T + 1, Conjugaison.Text, terminaison(i))
            lg = terminaison(i).Length
            Conjugaison.Select(T - 1, lg)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub
    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "it"
        ' Stored as a string so the tense handlers can compare it directly with single-letter
        ' vowels.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeFrire_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The labels are derived here in the same way as when a verb is picked from the list, only
        ' when Aconjuguer has changed.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the labels are rebuilt, so a later activation with the same value
        ' returns early.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
