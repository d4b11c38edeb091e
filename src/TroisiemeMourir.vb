''' <summary>
''' Shows the conjugation of the verb for one tense at a time in the Conjugaison rich text box, with
''' each button handler rebuilding the whole text and then recolouring part of it. The five
''' simple-tense handlers write rows of "pronoun, tab, form" from fixed arrays, then find each line
''' feed and colour in red the fixed-width span before it. The four compound-tense handlers write
''' eight rows of auxiliary plus participle plus agreement ending, then colour each auxiliary in
''' blue by searching for them in row order. The Load handler fills infinitif, radical and
''' participe, and the compound handlers read participe.Text, so they rely on Load having run first.
''' </summary>
Public Class TroisiemeMourir
    Dim premiereL As String
    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        Dim texte As String
        ' Every form is padded with trailing spaces to the same 7 characters, so one fixed offset
        ' in the colouring loop lands on the same span in every row.
        Dim Verbe() As String = {"meurs  ", "meurs  ", "meurt  ", "mourons", "mourez ", "meurent"}
        ' Each pronoun is padded with tabs so that, together with the extra vbTab added in the
        ' loop, all forms start in one column.
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim debut As Integer = 1
        texte = ""
        For i = 0 To 5
            texte = texte + pronoms(i) + vbTab + Verbe(i) + vbNewLine
        Next
        Conjugaison.Text = texte
        While debut <> 0
            ' InStr is 1-based and starts at debut + 1, so each pass begins just past the previous
            ' line feed, and the first pass begins at 2; it returns 0 once no line feed remains.
            debut = InStr(debut + 1, Conjugaison.Text, vbLf)
            If debut = 0 Then Exit While
            ' The line break reads back from Conjugaison.Text as a single vbLf, so debut - 7 is
            ' the 0-based start of the six characters before it. For example, "je" + 2 tabs + tab
            ' + "meurs  " is 13 characters, the LF sits at position 14, and Select(7, 6) colours
            ' "eurs  ", which is everything after the one-letter stem.
            Conjugaison.Select(debut - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        Dim texte As String
        ' These forms are padded to 9 characters, which is why this loop uses 9 and 8 instead of 7
        ' and 6.
        Dim Verbe() As String = {"mourais  ", "mourais  ", "mourait  ", "mourions ", "mouriez  ", "mouraient"}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim debut As Integer = 1
        texte = ""
        For i = 0 To 5
            texte = texte + pronoms(i) + vbTab + Verbe(i) + vbNewLine
        Next
        Conjugaison.Text = texte
        While debut <> 0
            debut = InStr(debut + 1, Conjugaison.Text, vbLf)
            If debut = 0 Then Exit While
            ' The LF is at 1-based debut, so the row's last character is at 0-based debut - 2 and
            ' this span holds its last 8 characters; for "mourais  " that is "ourais  ".
            Conjugaison.Select(debut - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        Dim texte As String
        ' Padded to 8 characters to match the offsets 8 and 7 below.
        Dim Verbe() As String = {"mourrai ", "mourras ", "mourra  ", "mourrons", "mourrez ", "mourront"}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim debut As Integer = 1
        texte = ""
        For i = 0 To 5
            texte = texte + pronoms(i) + vbTab + Verbe(i) + vbNewLine
        Next
        Conjugaison.Text = texte
        While debut <> 0
            debut = InStr(debut + 1, Conjugaison.Text, vbLf)
            If debut = 0 Then Exit While
            ' For "mourrai " the 7 characters before the LF are "ourrai ", everything after the
            ' first letter.
            Conjugaison.Select(debut - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        Dim texte As String
        ' The imperative has no pronouns and only three rows, but it keeps the present's
        ' 7-character padding, so the same offsets apply.
        Dim Verbe() As String = {"meurs  ", "mourons", "mourez "}
        Dim i As Integer
        Dim debut As Integer = 1
        texte = ""
        For i = 0 To 2
            texte = texte + Verbe(i) + vbNewLine
        Next
        Conjugaison.Text = texte
        While debut <> 0
            debut = InStr(debut + 1, Conjugaison.Text, vbLf)
            If debut = 0 Then Exit While
            Conjugaison.Select(debut - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        Dim texte As String
        ' Padded to 9 characters like the imperfect, so Select(debut - 9, 8) turns "mourûmes "
        ' into a red "ourûmes ".
        Dim Verbe() As String = {"mourus   ", "mourus   ", "mourut   ", "mourûmes ", "mourûtes ", "moururent"}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim debut As Integer = 1
        texte = ""
        For i = 0 To 5
            texte = texte + pronoms(i) + vbTab + Verbe(i) + vbNewLine
        Next
        Conjugaison.Text = texte
        While debut <> 0
            debut = InStr(debut + 1, Conjugaison.Text, vbLf)
            If debut = 0 Then Exit While
            Conjugaison.Select(debut - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim texte As String
        ' Entries line up with pronoms by index; il/on and elle, and ils and elles, are separate
        ' rows so that feminine and plural endings can be added.
        Dim Verbe() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim i As Integer
        Dim debut, positionRouge, longueur As Integer
        debut = 1
        positionRouge = 0
        i = 0
        texte = ""
        While i < 3
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + vbNewLine
            i = i + 1
        End While
        ' The While leaves i at 3, the elle row, which takes "e"; with participe "mort" this row
        ' reads "elle", tabs, "est morte".
        texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "e" + vbNewLine
        ' Rows 4 to 6 (nous, vous, ils) take "s", and the elles row below takes "es".
        For i = 4 To 6
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "s" + vbNewLine
        Next
        texte = texte + pronoms(7) + vbTab + Verbe(7) + participe.Text + "es" + vbNewLine
        Conjugaison.Text = texte
        ' Each search starts one past the previous match, so the two "est " and the two "sont "
        ' entries land on successive rows. First pass: "je " plus three tabs is 6 characters, so
        ' "suis " is found at 1-based 7 and Select(6, 5) colours it.
        Do
            debut = InStr(debut + 1, Conjugaison.Text, Verbe(positionRouge))
            longueur = Verbe(positionRouge).Length
            Conjugaison.Select(debut - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            positionRouge += 1
        Loop Until positionRouge > 7
    End Sub
    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim texte As String
        ' Same layout as the passé composé, with être in the imperfect, and "j' " as the first
        ' pronoun.
        Dim Verbe() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim i As Integer
        Dim debut, positionRouge, longueur As Integer
        debut = 1
        positionRouge = 0
        i = 0
        texte = ""
        While i < 3
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + vbNewLine
            i = i + 1
        End While
        texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "e" + vbNewLine
        For i = 4 To 6
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "s" + vbNewLine
        Next
        texte = texte + pronoms(7) + vbTab + Verbe(7) + participe.Text + "es" + vbNewLine
        Conjugaison.Text = texte
        ' Repeated entries such as "étais ", "était " and "étaient " resolve to successive rows,
        ' because each search resumes after the last match.
        Do
            debut = InStr(debut + 1, Conjugaison.Text, Verbe(positionRouge))
            longueur = Verbe(positionRouge).Length
            Conjugaison.Select(debut - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            positionRouge += 1
        Loop Until positionRouge > 7
    End Sub
    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim texte As String
        ' Auxiliary in the passé simple; the singular forms carry two trailing spaces, and the
        ' colouring uses each entry's own length, so these spaces are coloured too.
        Dim Verbe() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim i As Integer
        Dim debut, positionRouge, longueur As Integer
        debut = 1
        positionRouge = 0
        i = 0
        texte = ""
        While i < 3
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + vbNewLine
            i = i + 1
        End While
        texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "e" + vbNewLine
        For i = 4 To 6
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "s" + vbNewLine
        Next
        texte = texte + pronoms(7) + vbTab + Verbe(7) + participe.Text + "es" + vbNewLine
        Conjugaison.Text = texte
        Do
            debut = InStr(debut + 1, Conjugaison.Text, Verbe(positionRouge))
            longueur = Verbe(positionRouge).Length
            Conjugaison.Select(debut - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            positionRouge += 1
        Loop Until positionRouge > 7
    End Sub
    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim texte As String
        ' Auxiliary in the future; the search-and-colour loop below works as in the other compound
        ' tenses.
        Dim Verbe() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim i As Integer
        Dim debut, positionRouge, longueur As Integer
        debut = 1
        positionRouge = 0
        i = 0
        texte = ""
        While i < 3
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + vbNewLine
            i = i + 1
        End While
        texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "e" + vbNewLine
        For i = 4 To 6
            texte = texte + pronoms(i) + vbTab + Verbe(i) + participe.Text + "s" + vbNewLine
        Next
        texte = texte + pronoms(7) + vbTab + Verbe(7) + participe.Text + "es" + vbNewLine
        Conjugaison.Text = texte
        Do
            debut = InStr(debut + 1, Conjugaison.Text, Verbe(positionRouge))
            longueur = Verbe(positionRouge).Length
            Conjugaison.Select(debut - 1, longueur)
            Conjugaison.SelectionColor = Color.Blue
            positionRouge += 1
        Loop Until positionRouge > 7
    End Sub

    Private Sub TroisiemeMourir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        infinitif.Text = Aconjuguer
        ' Drops the last five characters of the infinitive, so "mourir" (6 characters) gives "m"
        ' and the participle below becomes "mort". An infinitive shorter than five characters
        ' makes Substring throw ArgumentOutOfRangeException.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        ' Every compound-tense handler appends this participle, plus its agreement ending, after
        ' the auxiliary.
        participe.Text = radical.Text + "ort"
        'permet de savoir la première lettre du verbe
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
