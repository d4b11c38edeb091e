' Builds conjugation tables for a verb and shows them in the Conjugaison box, with the personal
' endings in red for the simple tenses and the auxiliaries in blue for the compound ones. Picking
' a verb in Verbes, or activating the form with a new Aconjuguer value, fills infinitif, radical
' and participe and records the first letter in premiereL. Each tense button reads those fields,
' so a verb must be loaded before any tense is clicked. Each tense handler writes the whole text
' first and colours it afterwards, because Select works on text that is already in the box.
Imports ConjugaisonsPrimaire.ModuleTroisiemeGroupe
Public Class TroisiemeAssaillir
    ''' <summary>
    ''' First letter of the infinitive, set whenever a verb is loaded; the vowel tests compare it
    ''' case-sensitively, so an upper-case first letter does not trigger the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded on activation; the Activated handler compares against it so it
    ''' does not overwrite a verb the user picked in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order; index 6 is the elided first-person form, used
    ''' in place of index 0 before a vowel. The tabs line up the verb column.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded to three characters so that the colouring loop can take the same
        ' width off each line.
        Dim tableau() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        Dim texte As String
        Dim position As Integer
        texte = ""
        For I = 0 To 5
            ' Only the first person changes: for "assaillir", premiereL is "a", so the first line
            ' starts with "j'" instead of "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & "	" & radical.Text & tableau(I) & vbCrLf
            Else
                texte = texte & pronom(I) & "	" & radical.Text & tableau(I) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' Starting at 1 makes the first search begin at the second character; each later search
        ' begins just past the line feed found before.
        position = 1
        Do While Not position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' InStr is 1-based, so for a line feed at position p the three characters at
            ' zero-based p-4 to p-2 are the ones just before it. This works only if the box holds
            ' each line break as a single line feed.
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' Endings are padded to five characters to match Select(position - 6, 5) below.
        Dim tableau() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}

        Dim texte As String
        Dim position As Integer
        texte = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & "	" & radical.Text & tableau(I) & vbCrLf
            Else
                texte = texte & pronom(I) & "	" & radical.Text & tableau(I) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        position = 1
        Do While Not position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' The endings include the "ir" of the infinitive, so the whole added part is coloured;
        ' with five characters each, they match Select(position - 6, 5).
        Dim tableau() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}

        Dim texte As String
        Dim position As Integer
        texte = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & "	" & radical.Text & tableau(I) & vbCrLf
            Else
                texte = texte & pronom(I) & "	" & radical.Text & tableau(I) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        position = 1
        Do While Not position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' Only three imperative persons exist, so the lines have no pronoun and the loop runs 0 to
        ' 2.
        Dim tableau() As String = {"e  ", "ons", "ez "}

        Dim texte As String
        Dim position As Integer
        texte = ""
        ' With no pronoun column, each line is only radical plus ending, and the colouring loop
        ' relies only on the line feeds.
        For I = 0 To 2
            texte = texte & radical.Text & tableau(I) & vbCrLf
        Next
        Conjugaison.Text = texte
        position = 1
        Do While Not position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' The endings are five characters wide to fit the same five-character selection as the
        ' imparfait and futur.
        Dim tableau() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}

        Dim texte As String
        Dim Racine As String
        Dim position As Integer
        Racine = radical.Text.Substring(0, Len(radical.Text) - 1)
        texte = ""
        For I = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And I = 0 Then
                texte = texte & pronom(6) & "	" & radical.Text & tableau(I) & vbCrLf
            Else
                texte = texte & pronom(I) & "	" & radical.Text & tableau(I) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        position = 1
        Do While Not position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim tableau() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field; it has six entries and always uses the elided
        ' first person.
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String
        Dim Longueur, position As Integer
        texte = ""
        For I = 0 To 5
            ' The auxiliary comes before the participle, so the coloured part is in the middle of
            ' the line and is located by searching, not by line ends.
            texte = texte & pronom(I) & "	" & tableau(I) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        position = 1
        For I = 0 To 5
            ' Searching each auxiliary from just past the previous match keeps the matches in line
            ' order, one per person. Subtracting 1 turns InStr's 1-based result into Select's
            ' zero-based start.
            position = InStr(position + 1, Conjugaison.Text, tableau(I))
            ' The length includes the trailing space, so the space after the auxiliary is coloured
            ' too.
            Longueur = tableau(I).Length
            Conjugaison.Select(position - 1, Longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        ' Same layout and search as the passé composé, with the imperfect of the auxiliary.
        Dim tableau() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String
        Dim Longueur, position As Integer
        texte = ""
        For I = 0 To 5
            texte = texte & pronom(I) & "	" & tableau(I) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        position = 1
        For I = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, tableau(I))
            Longueur = tableau(I).Length
            Conjugaison.Select(position - 1, Longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        ' Same layout and search, with the passé simple of the auxiliary.
        Dim tableau() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String
        Dim Longueur, position As Integer
        texte = ""
        For I = 0 To 5
            texte = texte & pronom(I) & "	" & tableau(I) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        position = 1
        For I = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, tableau(I))
            Longueur = tableau(I).Length
            Conjugaison.Select(position - 1, Longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        ' Same layout and search, with the future of the auxiliary.
        Dim tableau() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim texte As String
        Dim Longueur, position As Integer
        texte = ""
        For I = 0 To 5
            texte = texte & pronom(I) & "	" & tableau(I) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
        position = 1
        For I = 0 To 5
            position = InStr(position + 1, Conjugaison.Text, tableau(I))
            Longueur = tableau(I).Length
            Conjugaison.Select(position - 1, Longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Removes the last two characters ("assaillir" gives "assaill"); an infinitive shorter
        ' than two characters would make Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' The participle is the radical plus "i" ("assailli"); the compound tenses show it after
        ' the auxiliary.
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation, not only the first show. It resets the labels to Aconjuguer
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeAssaillir_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same steps as in the Verbes handler, so a verb loaded either way fills the fields in the
        ' same way.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
