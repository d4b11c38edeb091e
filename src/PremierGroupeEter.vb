' Fills the Conjugaison box with a first-group verb conjugated in one tense per button, then
' colors the part that changes. Picking an entry in Verbes, or activating the form with a new
' AconjuguerG1 from ModulePremierGroupe, sets infinitif, radical, participe and the shared field
' premiereL. The tense handlers read these values, so one of those two paths must run before a
' button is clicked. Simple tenses join pronoun, radical and a fixed-width ending and paint the
' ending red. Compound tenses join pronoun, auxiliary and participle and paint the auxiliary blue,
' and each click replaces the whole box text.
Option Strict On
Imports ConjugaisonsPrimaire.ModulePremierGroupe

Public Class PremierGroupeEter

    ''' <summary>
    ''' First character of the infinitive, set together with the radical; the simple tenses test it
    ''' for a vowel or é to choose the elided pronoun at index 6.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last AconjuguerG1 value applied on activation, kept so the Activated handler can skip a
    ''' value it already loaded.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons of the ending arrays, and index 6 is the elided first
    ''' person used in place of index 0. Shorter pronouns carry more tabs, so the verb is pushed
    ''' further right after them.
    ''' </summary>
    Dim pronom() As String = {"je " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab, "j' " & ControlChars.Tab & ControlChars.Tab} 'pronoms personnels
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        'la terminaison présent
        Dim terminaison() As String = {"te  ", "tes ", "te  ", "ons ", "ez  ", "tent"}
        Dim i As Integer
        Dim c As String
        c = ""
        For i = 0 To 5
            ' Elision applies only to the first person: a radical starting with a, e, i, o, u or é
            ' gets j' instead of je, while the other persons keep their pronoun.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            Else
                c = c & pronom(i) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            End If
        Next i
        Conjugaison.Text = c
        'Mise en lettres rouges de la terminaison du présent
        Dim j As Integer = 1
        Dim lenght As Integer
        ' Walks the text one line end at a time: InStr gives the 1-based position of the next Lf,
        ' searching from just after the previous one, and returns 0 once past the last line. The
        ' offsets assume each line ends in a single Lf right after the padded ending. Example:
        ' with radical jet, line one is je, three tabs, jette and two spaces, 13 characters in
        ' all, so the Lf is at 14 and Select(9, 4) covers te plus the two spaces.
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, ControlChars.Lf, CompareMethod.Binary)
            If j = 0 Then
                Exit While
            End If
            lenght = 4
            ' j - 5 turns the 1-based Lf position into the 0-based start of the four characters
            ' just before it.
            Conjugaison.Select(j - 5, lenght)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        'la terminaison imparfait
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim i As Integer
        Dim c As String
        c = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            Else
                c = c & pronom(i) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            End If
        Next i
        Conjugaison.Text = c
        'Mise en lettres rouges de la terminaison de l'imparfait
        Dim j As Integer = 1
        Dim lenght As Integer
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, ControlChars.Lf, CompareMethod.Binary)
            If j = 0 Then
                Exit While
            End If
            lenght = 5
            ' Same walk as the present with a width of 5, so the start is j - 6, one more than the
            ' ending width.
            Conjugaison.Select(j - 6, lenght)
            Conjugaison.SelectionColor = Color.Red
        End While
End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        'la terminaison futur
        Dim terminaison() As String = {"terai ", "teras ", "tera  ", "terons", "terez ", "teront"}
        Dim i As Integer
        Dim c As String
        c = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            Else
                c = c & pronom(i) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            End If
        Next i
        Conjugaison.Text = c
        'Mise en lettres rouges de la terminaison du futur
        Dim j As Integer = 1
        Dim lenght As Integer
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, ControlChars.Lf, CompareMethod.Binary)
            If j = 0 Then
                Exit While
            End If
            lenght = 6
            ' j - 7 selects the six characters before each Lf.
            Conjugaison.Select(j - 7, lenght)
            Conjugaison.SelectionColor = Color.Red
        End While
End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        'la terminaison imperatif
        Dim terminaison() As String = {"te ", "ons", "ez "}
        Dim i As Integer
        Dim c As String
        c = ""
        For i = 0 To 2
            ' Lines start with the radical, so premiereL and elision play no part here.
            c = c & radical.Text & terminaison(i) & ControlChars.CrLf
        Next i
        Conjugaison.Text = c
        'Mise en lettres rouges de la terminaison de l'impératif
        Dim j As Integer = 1
        Dim lenght As Integer
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, ControlChars.Lf, CompareMethod.Binary)
            If j = 0 Then
                Exit While
            End If
            lenght = 3
            ' A fixed width of 3 gives a start of j - 4.
            Conjugaison.Select(j - 4, lenght)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'la terminaison passé simple
        Dim terminaison() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim i As Integer
        Dim c As String
        c = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                c = c & pronom(6) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            Else
                c = c & pronom(i) & ControlChars.Tab & radical.Text & terminaison(i) & ControlChars.CrLf
            End If
        Next i
        Conjugaison.Text = c
        'Mise en lettres rouges de la terminaison du passé simple
        Dim j As Integer = 1
        Dim lenght As Integer
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, ControlChars.Lf, CompareMethod.Binary)
            If j = 0 Then
                Exit While
            End If
            lenght = 5
            Conjugaison.Select(j - 6, lenght)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        'pronoms personnels
        Dim pronom() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        'auxiliaires passé compose
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim c As String
        c = ""
        Dim i As Integer
        For i = 0 To 5
            ' Each line is pronoun, tab, auxiliary with its trailing space, then the participle,
            ' for example j' then ai jeté.
            c = c & pronom(i) & ControlChars.Tab & auxiliaire(i) & participe.Text & ControlChars.CrLf
        Next
        Conjugaison.Text = c
        'Mise en lettres bleues des auxiliaires passé compose
        Dim j As Integer = 1
        Dim lenght As Integer
        ' Finds each auxiliary in turn, starting one past the previous match so that a repeated
        ' form is not matched twice. InStr is 1-based, hence j - 1 for Select, and the length
        ' includes the trailing space, so that space is colored too.
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, auxiliaire(i), CompareMethod.Binary)
            lenght = auxiliaire(i).Length
            Conjugaison.Select(j - 1, lenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        'pronoms personnels
        Dim pronom() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        'auxiliaires plus que parfait
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim c As String
        c = ""
        Dim i As Integer
        For i = 0 To 5
            c = c & pronom(i) & ControlChars.Tab & auxiliaire(i) & participe.Text & ControlChars.CrLf
        Next
        Conjugaison.Text = c
        'Mise en lettres bleues des auxiliaires plus que parfait
        Dim j As Integer = 1
        Dim lenght As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, auxiliaire(i), CompareMethod.Binary)
            lenght = auxiliaire(i).Length
            Conjugaison.Select(j - 1, lenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        'pronoms personnels
        Dim pronom() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        'auxiliaires passé antérieur
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim c As String
        c = ""
        Dim i As Integer
        For i = 0 To 5
            c = c & pronom(i) & ControlChars.Tab & auxiliaire(i) & participe.Text & ControlChars.CrLf
        Next
        Conjugaison.Text = c
        'Mise en lettres bleues des auxiliaires passé antérieur
        Dim j As Integer = 1
        Dim lenght As Integer
        For i = 0 To 5
            j = InStr(j + 1, Conjugaison.Text, auxiliaire(i), CompareMethod.Binary)
            lenght = auxiliaire(i).Length
            Conjugaison.Select(j - 1, lenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        'pronoms personnels
        Dim pronom() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        'auxiliaires futur antérieur
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim c As String
        c = ""
        Dim i As Integer
        For i = 0 To 5
            c = c & pronom(i) & ControlChars.Tab & auxiliaire(i) & participe.Text & ControlChars.CrLf
        Next
        Conjugaison.Text = c
        'Mise en lettres bleues des auxiliaires futur antérieur
        Dim j As Integer = 1
        Dim lenght As Integer
        For i = 0 To 5
            ' Each form must occur after the previous match, because the search never moves
            ' backwards.
            j = InStr(j + 1, Conjugaison.Text, auxiliaire(i), CompareMethod.Binary)
            lenght = auxiliaire(i).Length
            Conjugaison.Select(j - 1, lenght)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        'infinitif du verbe
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c)
        'radical du verbe
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        'participe passé du verbe
        participe.Text = radical.Text & "é"
        ' premiereL must be refreshed along with the radical, because the simple tenses decide
        ' elision from it.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Runs on every activation, but applies AconjuguerG1 only when it differs from the value last
    ''' applied, so a pick from Verbes is kept. The value needs at least two characters or Substring
    ''' throws.
    ''' </summary>
    Private Sub PremierGroupeEter_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        'infinitif du verbe
        infinitif.Text = AconjuguerG1
        'radical du verbe
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        'participe passé du verbe
        participe.Text = radical.Text & "é"
        ' Uses the same derivation as Verbes_SelectedIndexChanged, so both paths leave infinitif,
        ' radical, participe and premiereL consistent with each other.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
