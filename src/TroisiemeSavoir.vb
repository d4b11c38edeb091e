''' <summary>
''' A form that shows the conjugation of one verb, in the tense picked by a button, inside the rich
''' text box Conjugaison, with the endings highlighted. The Load handler runs first and fills the
''' fields every handler relies on: it reads the infinitive from ModuleTroisiemeGroupe.Aconjuguer,
''' then derives radical, participe and premiereL from it. Each simple-tense handler joins pronoun,
''' tab, radical and a padded ending into one line per person, then colours each ending red by its
''' fixed offset before each line break. Each compound-tense handler joins pronoun, auxiliary and
''' participle, then finds each auxiliary by a text search and colours it blue.
''' </summary>
Public Class TroisiemeSavoir
    ''' <summary>
    ''' The first character of the infinitive, set in Load. Simple-tense handlers test it against a,
    ''' e, i, o, u and é to pick the elided first-person pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons in the order of the ending arrays. Index 6 is only
    ''' reached through UBound for the first row of a verb starting with a vowel. The tabs pad each
    ''' pronoun so the radicals line up in one column.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab, _
                                "tu " & vbTab & vbTab, _
                                "il, elle, on ", _
                                "nous " & vbTab, _
                                "vous " & vbTab, _
                                "ils, elles " & vbTab, _
                                "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded with spaces to 5 characters, because the colouring loop below
        ' selects a fixed width of 5 before each line break.
        Dim terminaisons() As String = {"ais  ", _
                                        "ais  ", _
                                        "ait  ", _
                                        "avons", _
                                        "avez ", _
                                        "avent"}
        Dim conjugue As String = ""
        For i As Integer = 0 To terminaisons.Length - 1
            ' The vowel test applies only to row 0, so only "je" is replaced by "j'". Later rows
            ' always take pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(UBound(pronom)) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            End If
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        ' ch holds the 1-based position of the last line feed found, so each search starts just
        ' after it. The loop stops when InStr returns 0 after the last row.
        Dim ch As Integer = 1
        While Not ch = 0
            ch = InStr(ch + 1, Conjugaison.Text, vbLf)
            If ch = 0 Then Exit While
            ' Converts the 1-based line-feed position to the 0-based start of the 5 characters
            ' before it. For example, with radical "rec", row 0 is "je " plus 2 tabs (5 chars), a
            ' tab, "rec" and "ais  ", so 14 characters. The line feed is at 15, and Select(9, 5)
            ' covers exactly "ais  ". This holds only if each row ends with a single line-feed
            ' character in Conjugaison.Text.
            Conjugaison.Select(ch - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to 7 characters to match the Select(ch - 8, 7) width used below.
        Dim terminaisons() As String = {"avais  ", _
                                        "avais  ", _
                                        "avait  ", _
                                        "avions ", _
                                        "aviez  ", _
                                        "avaient"}
        Dim conjugue As String = ""
        For i As Integer = 0 To terminaisons.Length - 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(UBound(pronom)) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            End If
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        While Not ch = 0
            ch = InStr(ch + 1, Conjugaison.Text, vbLf)
            If ch = 0 Then Exit While
            ' Same offset rule as in the present tense, for a width of 7: start at ch - 1 - 7.
            Conjugaison.Select(ch - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Padded to 6 characters, the width coloured by Select(ch - 7, 6).
        Dim terminaisons() As String = {"aurai ", _
                                        "auras ", _
                                        "aura  ", _
                                        "aurons", _
                                        "aurez ", _
                                        "auront"}

        Dim conjugue As String = ""
        For i As Integer = 0 To terminaisons.Length - 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(UBound(pronom)) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            End If
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        While Not ch = 0
            ch = InStr(ch + 1, Conjugaison.Text, vbLf)
            If ch = 0 Then Exit While
            Conjugaison.Select(ch - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Three rows with no pronoun, and no vowel test because there is no pronoun to elide. Each
        ' ending is padded to 6 characters.
        Dim terminaisons() As String = {"ache  ", _
                                        "achons", _
                                        "achez "}

        Dim conjugue As String = ""
        For i As Integer = 0 To UBound(terminaisons)
            ' Each row is just radical and ending, so the fixed-width colouring below still finds
            ' the ending right before each line break.
            conjugue = conjugue & radical.Text & terminaisons(i) & vbNewLine
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        While Not ch = 0
            ch = InStr(ch + 1, Conjugaison.Text, vbLf)
            If ch = 0 Then Exit While
            Conjugaison.Select(ch - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Padded to 5 characters. The accented ones count the û as one character, so the width-5
        ' selection still fits.
        Dim terminaisons() As String = {"us   ", _
                                    "us   ", _
                                    "ut   ", _
                                    "ûmes ", _
                                    "ûtes ", _
                                    "urent"}


        Dim conjugue As String = ""
        For i As Integer = 0 To terminaisons.Length - 1
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(UBound(pronom)) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            Else
                conjugue = conjugue & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbNewLine
            End If
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        While Not ch = 0
            ch = InStr(ch + 1, Conjugaison.Text, vbLf)
            If ch = 0 Then Exit While
            ' Same width and offset as the present tense, because these endings are also 5
            ' characters wide.
            Conjugaison.Select(ch - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Auxiliary forms, each with a trailing space that separates it from the participle. They
        ' are not fixed-width, because the colouring finds them by search rather than by offset.
        Dim terminaisons() As String = {"ai ", _
                                    "as ", _
                                    "a ", _
                                    "avons ", _
                                    "avez ", _
                                    "ont "}
        ' A local array that hides the field. It has six entries and always starts with "j'",
        ' since every auxiliary here begins with a vowel, so premiereL is not consulted.
        Dim pronom() As String = {"j' " & vbTab & vbTab, _
                                "tu " & vbTab & vbTab, _
                                "il, elle, on ", _
                                "nous " & vbTab, _
                                "vous " & vbTab, _
                                "ils, elles " & vbTab}

        Dim conjugue As String = ""
        For i As Integer = 0 To UBound(terminaisons)
            ' The row order is pronoun, tab, auxiliary and then participe.Text, which Load set to
            ' the radical plus "u".
            conjugue = conjugue & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbNewLine
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        Dim longueur As Integer
        For i As Integer = 0 To UBound(terminaisons)
            ' Each search starts one character after the previous match, so repeated forms such as
            ' "avais " on rows 0 and 1 land on their own row, not on the earlier one.
            ch = InStr(ch + 1, Conjugaison.Text, terminaisons(i))
            longueur = terminaisons(i).Length()
            ' InStr is 1-based and Select is 0-based, hence ch - 1. The length includes the
            ' trailing space.
            Conjugaison.Select(ch - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same search-based colouring as the passé composé. The two identical first entries rely
        ' on the search advancing past the previous match.
        Dim terminaisons() As String = {"avais ", _
                                    "avais ", _
                                    "avait ", _
                                    "avions ", _
                                    "aviez ", _
                                    "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, _
                                "tu " & vbTab & vbTab, _
                                "il, elle, on ", _
                                "nous " & vbTab, _
                                "vous " & vbTab, _
                                "ils, elles " & vbTab}

        Dim conjugue As String = ""
        For i As Integer = 0 To UBound(terminaisons)
            conjugue = conjugue & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbNewLine
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        Dim longueur As Integer
        For i As Integer = 0 To UBound(terminaisons)
            ' Searches forward from just after the previous auxiliary, one row at a time, in array
            ' order.
            ch = InStr(ch + 1, Conjugaison.Text, terminaisons(i))
            longueur = terminaisons(i).Length()
            Conjugaison.Select(ch - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Auxiliary forms for this tense, combined with the participle the same way as the other
        ' compound handlers.
        Dim terminaisons() As String = {"eus ", _
                                    "eus ", _
                                    "eut ", _
                                    "eûmes ", _
                                    "eûtes ", _
                                    "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, _
                                "tu " & vbTab & vbTab, _
                                "il, elle, on ", _
                                "nous " & vbTab, _
                                "vous " & vbTab, _
                                "ils, elles " & vbTab}

        Dim conjugue As String = ""
        For i As Integer = 0 To UBound(terminaisons)
            conjugue = conjugue & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbNewLine
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        Dim longueur As Integer
        For i As Integer = 0 To UBound(terminaisons)
            ch = InStr(ch + 1, Conjugaison.Text, terminaisons(i))
            longueur = terminaisons(i).Length()
            Conjugaison.Select(ch - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The third entry "aura " is a prefix of "aurai " and "aurons ". Because each search
        ' starts after the previous match, it still lands on row 2.
        Dim terminaisons() As String = {"aurai ", _
                                    "auras ", _
                                    "aura ", _
                                    "aurons ", _
                                    "aurez ", _
                                    "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, _
                                "tu " & vbTab & vbTab, _
                                "il, elle, on ", _
                                "nous " & vbTab, _
                                "vous " & vbTab, _
                                "ils, elles " & vbTab}

        Dim conjugue As String = ""
        For i As Integer = 0 To UBound(terminaisons)
            conjugue = conjugue & pronom(i) & vbTab & terminaisons(i) & participe.Text & vbNewLine
        Next
        ' Afficher les termainsons trouvés
        Conjugaison.Text = conjugue

        Dim ch As Integer = 1
        Dim longueur As Integer
        For i As Integer = 0 To UBound(terminaisons)
            ch = InStr(ch + 1, Conjugaison.Text, terminaisons(i))
            longueur = terminaisons(i).Length()
            Conjugaison.Select(ch - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Must run before any tense button is used, because it sets radical, participe and premiereL,
    ''' which every handler reads.
    ''' </summary>
    Private Sub TroisiemeSavoir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Drops the last 5 characters of the infinitive to get the radical. For example, a
        ' 9-letter infinitive keeps its first 4 letters. An infinitive shorter than 5 characters
        ' gives a negative length, and Substring throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' The participle is always the radical followed by "u". The compound tenses take it from
        ' this text box.
        participe.Text = radical.Text & "u"
        ' The first character of the infinitive, as typed. The vowel test compares it exactly with
        ' the lowercase vowels and "é".
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
