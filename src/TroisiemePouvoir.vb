' Fills a conjugation box for one verb whose infinitive is read when the form loads. The load
' handler derives a radical, a past participle and a first letter, and each tense button then
' builds six lines of text from these values. The four simple-tense handlers join a pronoun, the
' radical and a fixed-width ending, then paint each ending red. The four compound-tense handlers
' join a pronoun, an auxiliary form and the participle, then paint each auxiliary blue. Every
' button relies on the fields set at load.
Imports System.Drawing.Text


Public Class TroisiemePouvoir

    ' declaration des variables

    Dim premiereL As String                                             ' première lettre du verbe à conjuguer
    ''' <summary>
    ''' Indices 0 to 5 follow the six persons in order, and index 6 holds the elided first person.
    ''' The tabs after the shorter pronouns push the verb forms to a common tab stop, which the
    ''' longest pronoun reaches with no tab.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    ''' <summary>
    ''' Each ending is padded with spaces to six characters. Every line therefore ends with an
    ''' ending of the same width before its line break, so the colouring loop below can find it by
    ''' counting back from the line feed.
    ''' </summary>
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim terminaisons As String()                                    ' déclation du tableau terminaisons
        terminaisons = {"eux   ", "eux   ", "eut   ", "ouvons", "ouvez ", "euvent"}
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        Dim n As Integer
        For n = 0 To 5
            ' The vowel test matters only when n is 0. For an infinitive starting with "a", the
            ' first line begins with "j' " and the other five lines keep their own pronouns.
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0) Then
                text = text + pronom(6) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            Else
                text = text + pronom(n) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            End If
        Next
        Conjugaison.Text = text

        'Recherche du début de la proposition puis mise en couleur

        n = 1
        ' n holds the 1-based position of the last line feed found, and searching from n + 1 moves
        ' past it. InStr returns 0 once no line feed remains, which ends the loop after the sixth
        ' line.
        Do Until n = 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit Do
            ' Select takes a 0-based start. With the line feed at 1-based n, which is 0-based n -
            ' 1, the six characters from n - 7 to n - 2 are the ones right before it. For example,
            ' a line feed found at position 20 selects characters 13 to 18.
            Conjugaison.Select(n - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Uses the same layout as the present, with endings padded to eight characters, so the
    ''' selection below starts at n - 9 and spans 8.
    ''' </summary>
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim terminaisons As String()                                    ' déclation du tableau terminaisons
        terminaisons = {"ouvais  ", "ouvais  ", "ouvait  ", "ouvions ", "ouviez  ", "ouvaient"}
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        Dim n As Integer
        For n = 0 To 5
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0) Then
                text = text + pronom(6) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            Else
                text = text + pronom(n) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            End If
        Next
        Conjugaison.Text = text

        'Recherche du début de la proposition puis mise en couleur

        n = 1
        Do Until n = 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit Do
            Conjugaison.Select(n - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Uses the same scheme with seven-character endings, hence Select(n - 8, 7).
    ''' </summary>
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim terminaisons As String()                                    ' déclation du tableau terminaisons
        terminaisons = {"ourrai ", "ourras ", "ourra  ", "ourrons", "ourrez ", "ourront"}
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        Dim n As Integer
        For n = 0 To 5
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0) Then
                text = text + pronom(6) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            Else
                text = text + pronom(n) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            End If
        Next
        Conjugaison.Text = text

        'Recherche du début de la proposition puis mise en couleur

        n = 1
        Do Until n = 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit Do
            Conjugaison.Select(n - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    ''' <summary>
    ''' Uses the same scheme with five-character endings, hence Select(n - 6, 5). The endings are
    ''' appended to the radical exactly as shown on the form.
    ''' </summary>
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim terminaisons As String()                                    ' déclation du tableau terminaisons
        terminaisons = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim text As String                                              ' déclaration du texte à retourner
        Dim nouveauradical As String
        nouveauradical = radical.Text.Substring(0, Len(radical.Text) - 1)
        text = ""
        Dim n As Integer
        For n = 0 To 5
            If ((premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And n = 0) Then
                text = text + pronom(6) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            Else
                text = text + pronom(n) + vbTab + radical.Text + terminaisons(n) + vbCrLf
            End If
        Next
        Conjugaison.Text = text

        'Recherche du début de la proposition puis mise en couleur

        n = 1
        Do Until n = 0
            n = InStr(n + 1, Conjugaison.Text, vbLf)
            If n = 0 Then Exit Do
            Conjugaison.Select(n - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Builds the compound lines from the auxiliary forms and the participle, then colours each
    ''' auxiliary blue instead of an ending.
    ''' </summary>
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Unlike pronom, the first entry is always the elided "j' ". Every auxiliary form used
        ' here starts with a vowel, so no first-letter test is made.
        Dim avoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim n As Integer
        Dim longueur As Integer
        Dim start As Integer
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        For n = 0 To 5
            text = text + avoir(n) + vbTab + auxiliaire(n) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = text
        'Recherche du début de la proposition puis mise en couleur
        start = 1
        n = 0
        Do Until n > 5
            ' Each search starts one past the previous match, so auxiliaire(n) is looked for after
            ' the one found on the line before, and the six matches follow the line order.
            start = InStr(start + 1, Conjugaison.Text, auxiliaire(n))
            longueur = auxiliaire(n).Length
            ' start - 1 converts InStr's 1-based result to the 0-based index Select expects. The
            ' length includes the trailing space of the auxiliary.
            Conjugaison.Select(start - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop
    End Sub

    ''' <summary>
    ''' Works like the passé composé, with the imperfect forms of the auxiliary as the prefix.
    ''' </summary>
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim avoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim n As Integer
        Dim longueur As Integer
        Dim start As Integer
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        For n = 0 To 5
            text = text + avoir(n) + vbTab + auxiliaire(n) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = text
        'Recherche du début de la proposition puis mise en couleur
        start = 1
        n = 0
        Do Until n > 5
            start = InStr(start + 1, Conjugaison.Text, auxiliaire(n))
            longueur = auxiliaire(n).Length
            Conjugaison.Select(start - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop
    End Sub

    ''' <summary>
    ''' Works like the passé composé, with the past-simple forms of the auxiliary as the prefix.
    ''' </summary>
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim avoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim n As Integer
        Dim longueur As Integer
        Dim start As Integer
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        For n = 0 To 5
            text = text + avoir(n) + vbTab + auxiliaire(n) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = text
        'Recherche du début de la proposition puis mise en couleur
        start = 1
        n = 0
        Do Until n > 5
            start = InStr(start + 1, Conjugaison.Text, auxiliaire(n))
            longueur = auxiliaire(n).Length
            Conjugaison.Select(start - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop
    End Sub

    ''' <summary>
    ''' Works like the passé composé, with the future forms of the auxiliary as the prefix.
    ''' </summary>
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim avoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim n As Integer
        Dim longueur As Integer
        Dim start As Integer
        Dim text As String                                              ' déclaration du texte à retourner
        text = ""
        For n = 0 To 5
            text = text + avoir(n) + vbTab + auxiliaire(n) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = text
        'Recherche du début de la proposition puis mise en couleur
        start = 1
        n = 0
        Do Until n > 5
            start = InStr(start + 1, Conjugaison.Text, auxiliaire(n))
            longueur = auxiliaire(n).Length
            Conjugaison.Select(start - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            n = n + 1
        Loop
    End Sub

    ''' <summary>
    ''' Sets the four values that every tense button reads.
    ''' </summary>
    Private Sub TroisiemePouvoir_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.infinitif.Text = Aconjuguer                                                  ' récupération du verbe à conjuguer depuis la variable à l'aide du module
        ' Drops the last six characters of the infinitive. For example, "pouvoir" (7 letters)
        ' leaves the radical "p", to which every simple-tense ending is appended. An infinitive
        ' shorter than six characters makes Substring throw.
        Me.radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)          ' récupération du radical
        ' With the radical "p" this gives "pu", which the compound tenses append after the
        ' auxiliary.
        Me.participe.Text = radical.Text + "u"                                          ' récupération du participe passé
        ' Substring(0, 1) needs a non-empty infinitive to return the letter tested by the
        ' simple-tense handlers.
        premiereL = infinitif.Text.Substring(0, 1)                                      ' récupération de la première lettre du verbe pour déterminer l'apostrophe ou non
    End Sub
End Class
