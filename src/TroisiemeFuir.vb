''' <summary>
''' Conjugates a verb in the Conjugaison rich text box, one line per person, by attaching endings or
''' auxiliaries to values worked out from the infinitive. On load the form drops the infinitive's
''' last two characters to get the stem in radical, adds "i" to get the participle, and keeps the
''' first letter for the vowel check. Simple-tense buttons add padded endings to the stem and colour
''' each ending red. Compound-tense buttons put an auxiliary form before the participle and colour
''' the auxiliary blue. Each click replaces the whole text, so only the last tense chosen is shown.
''' </summary>
Public Class TroisiemeFuir
    ''' <summary>
    ''' First character of the infinitive, set in Load and read by the present, imparfait, futur and
    ''' passé simple handlers to decide whether the first person elides.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Entries 0 to 5 are the six persons in order. Entry 6 is the elided first person, used in
    ''' place of entry 0 before a vowel. The tabs pad each pronoun so the verb forms line up in one
    ''' column.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab} 'pronom de la colonne
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim Liste(5) As String
        ' Every ending is padded to four characters, so the fixed four-character selection below
        ' covers exactly one ending on each line.
        Liste = {"is  ", "is  ", "it  ", "yons", "yez ", "ient"}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            ' Only row 0 can elide. With "fuir" the first letter is "f", so row 0 becomes "je"
            ' plus tabs, then "fu" + "is  ". An infinitive starting with "o" would use "j' "
            ' instead.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                x = x + pronom(6) + vbTab + radical.Text + Liste(i) + vbNewLine
            Else
                x = x + pronom(i) + vbTab + radical.Text + Liste(i) + vbNewLine

            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x
        ' Walks the line breaks: InStr gives the 1-based position of the next LF after the
        ' previous one and returns 0 once none remain, which ends the loop.
        Dim pos As Integer = 1
        Do
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)

            If pos = 0 Then
                Exit Do
            End If
            ' Taken as a 0-based start, pos - 5 falls four characters before the LF, on the padded
            ' ending. This offset counts each line break as a single character.
            Conjugaison.Select(pos - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim Liste(5) As String
        ' Endings are padded to six characters to match Select(pos - 7, 6) below.
        Liste = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                x = x + pronom(6) + vbTab + radical.Text + Liste(i) + vbNewLine
            Else
                x = x + pronom(i) + vbTab + radical.Text + Liste(i) + vbNewLine

            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x
        Dim pos As Integer = 1
        Do
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)

            If pos = 0 Then
                Exit Do
            End If
            ' Six characters back from the line break covers the whole padded imparfait ending.
            Conjugaison.Select(pos - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim Liste(5) As String
        ' Endings are padded to five characters to match Select(pos - 6, 5) below.
        Liste = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                x = x + pronom(6) + vbTab + radical.Text + Liste(i) + vbNewLine
            Else
                x = x + pronom(i) + vbTab + radical.Text + Liste(i) + vbNewLine

            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x
        Dim pos As Integer = 1
        Do
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)

            If pos = 0 Then
                Exit Do
            End If
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim conjonctif(2) As String
        ' The imperative has three forms and no pronoun column, so each line is just the stem plus
        ' the ending.
        conjonctif = {"is  ", "yons", "yez "}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            ' The red selection below still depends on the endings being padded to four
            ' characters.
            x = x + radical.Text + conjonctif(i) + vbNewLine
            i = i + 1
        Loop While i <= 2
        Conjugaison.Text = x
        Dim pos As Integer = 1
        Do
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)

            If pos = 0 Then
                Exit Do
            End If
            Conjugaison.Select(pos - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim Liste(5) As String
        ' Endings are padded to five characters, including "irent", to match the five-character
        ' selection below.
        Liste = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                x = x + pronom(6) + vbTab + radical.Text + Liste(i) + vbNewLine
            Else
                x = x + pronom(i) + vbTab + radical.Text + Liste(i) + vbNewLine

            End If
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x
        Dim pos As Integer = 1
        Do
            pos = InStr(pos + 1, Conjugaison.Text, vbLf)

            If pos = 0 Then
                Exit Do
            End If
            Conjugaison.Select(pos - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim conjonctif(5) As String
        conjonctif = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field. Its first person is always the elided "j' " because
        ' every auxiliary form here begins with a vowel, so premiereL is not checked.
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            ' The auxiliary already ends in a space, so the participle follows it directly, e.g.
            ' "j' " + tabs + "ai fui".
            x = x + pronom(i) + vbTab + conjonctif(i) + participe.Text + vbNewLine
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x

        ' COLORIER
        Dim pos As Integer = 1
        Dim longueurmot As Integer
        Dim compteurL = 0
        Do
            ' Looks for each auxiliary in row order, starting just after the previous match. The
            ' 1-based result minus 1 gives the 0-based start for Select, and the length colours
            ' the form with its trailing space.
            pos = InStr(pos + 1, Conjugaison.Text, conjonctif(compteurL))
            longueurmot = conjonctif(compteurL).Length
            Conjugaison.Select(pos - 1, longueurmot)
            Conjugaison.SelectionColor = Color.Blue
            compteurL = compteurL + 1
        Loop While compteurL <= 5

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim conjonctif(5) As String
        ' These are the pluperfect auxiliaries, again all starting with a vowel so that "j' "
        ' fits.
        conjonctif = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            x = x + pronom(i) + vbTab + conjonctif(i) + participe.Text + vbNewLine
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x

        ' COLORIER
        Dim pos As Integer = 1
        Dim longueurmot As Integer
        Dim compteurL = 0
        Do
            ' Colours the forms in the same way as the passé composé, searching forward from each
            ' previous match.
            pos = InStr(pos + 1, Conjugaison.Text, conjonctif(compteurL))
            longueurmot = conjonctif(compteurL).Length
            Conjugaison.Select(pos - 1, longueurmot)
            Conjugaison.SelectionColor = Color.Blue
            compteurL = compteurL + 1
        Loop While compteurL <= 5
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim conjonctif(5) As String
        ' These are the past-anterior auxiliary forms, placed before the same participle.
        conjonctif = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            x = x + pronom(i) + vbTab + conjonctif(i) + participe.Text + vbNewLine
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x

        'COLORIER
        Dim pos As Integer = 1
        Dim longueurmot As Integer
        Dim compteurL = 0
        Do
            pos = InStr(pos + 1, Conjugaison.Text, conjonctif(compteurL))
            longueurmot = conjonctif(compteurL).Length
            Conjugaison.Select(pos - 1, longueurmot)
            Conjugaison.SelectionColor = Color.Blue
            compteurL = compteurL + 1
        Loop While compteurL <= 5
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim conjonctif(5) As String
        ' These are the future-anterior auxiliary forms. The colouring loop finds them in row
        ' order, as in the other compound tenses.
        conjonctif = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}
        Dim x As String = ""
        Dim i As Integer = 0
        Do
            x = x + pronom(i) + vbTab + conjonctif(i) + participe.Text + vbNewLine
            i = i + 1
        Loop While i <= 5
        Conjugaison.Text = x

        'COLORIER
        Dim pos As Integer = 1
        Dim longueurmot As Integer
        Dim compteurL = 0
        Do
            pos = InStr(pos + 1, Conjugaison.Text, conjonctif(compteurL))
            longueurmot = conjonctif(compteurL).Length
            Conjugaison.Select(pos - 1, longueurmot)
            Conjugaison.SelectionColor = Color.Blue
            compteurL = compteurL + 1
        Loop While compteurL <= 5
    End Sub

    Private Sub TroisiemeFuir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Aconjuguer supplies the infinitive, and everything the buttons use is worked out from it
        ' here, so Load has to run before any button.
        Me.infinitif.Text = Aconjuguer
        ' Drops the last two characters, e.g. "fuir" gives "fu". An infinitive shorter than two
        ' characters gives a negative length, and Substring throws.
        Me.radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' For example "fu" + "i" gives "fui", the participle used by all four compound tenses.
        Me.participe.Text = radical.Text + "i"
        ' Stored for the elision test of the simple tenses that use pronouns.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
