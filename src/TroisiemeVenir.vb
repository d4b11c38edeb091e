''' <summary>
''' Conjugates French verbs in -enir into the Conjugaison box, one tense per button. A verb is
''' loaded either from the Verbes list or from Aconjuguer when the form is activated. Loading stores
''' the infinitive, the radical (the infinitive minus its last four letters), the participle
''' (radical plus "enu"), the first letter and the last character, where a trailing "*" marks verbs
''' conjugated with être. Simple-tense handlers add fixed-width endings to the radical and paint
''' each ending red by counting back from each line break, while compound-tense handlers join an
''' auxiliary to the participle and paint each auxiliary blue by searching for it in order. Every
''' handler reads these shared fields, so a verb must be loaded before any tense button is clicked.
''' </summary>
Public Class TroisiemeVenir

    ''' <summary>
    ''' premiereL holds the first letter of the infinitive and decides whether the first person
    ''' elides to "j'". derniereL holds the last character of the loaded entry, and "*" there
    ''' switches the compound tenses to the être auxiliary.
    ''' </summary>
    Dim premiereL, derniereL As String
    ''' <summary>
    ''' Remembers the Aconjuguer value that Activated last loaded, so that regaining focus does not
    ''' overwrite a verb picked in Verbes since then.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 follow the six persons, and index 6 is the elided first person that replaces
    ''' index 0 before a vowel. The tabs pad each pronoun so the forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}

    Private Sub present_Click(sender As Object, e As EventArgs) Handles present.Click
        ' Every ending is padded with spaces to exactly 7 characters, from "iens" plus three
        ' spaces to "iennent", because the highlight below selects a fixed width counted back from
        ' each line break.
        Dim Presents As String, Actuel() As String = {"iens   ", "iens   ", "ient   ", "enons  ", "enez   ", "iennent"}
        Dim i As Integer
        Presents = ""
        For i = 0 To 5
            ' Only the first person is elided, and only when the infinitive starts with a, e, i,
            ' o, u or é. For "tenir", premiereL is "t", so line one keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Presents = Presents + pronom(6) + vbTab + radical.Text + Actuel(i) + vbCrLf
            Else
                Presents = Presents + pronom(i) + vbTab + radical.Text + Actuel(i) + vbCrLf
            End If
        Next i
        ' Assigning Text replaces the whole content and its earlier colors, so the red painting
        ' below always starts from plain text.
        Conjugaison.Text = Presents


        ' lignelue is a 1-based InStr position. Starting it at 1 makes the first search begin at
        ' character 2.
        Dim lignelue, LongueurMot As Integer
        Dim termine As Boolean = False
        lignelue = 1
        Do While termine = False
            ' Each search starts one past the previous break, so the loop visits every line break
            ' once and stops when InStr returns 0 after the last one.
            lignelue = InStr(lignelue + 1, Conjugaison.Text, vbLf)
            If lignelue <> 0 Then
                ' 7 must equal the padded width of every entry in Actuel. If an ending changes
                ' length without this number, the red run covers part of the radical or misses
                ' letters.
                LongueurMot = 7
                ' RichTextBox keeps each line break as a single vbLf, so the ending sits just
                ' before the vbLf that InStr finds. For example, in the imperative the text
                ' starts "viens " + vbLf: the break is at position 7, so Select(7 - 5 - 1, 5)
                ' picks "iens ".
                Conjugaison.Select(lignelue - LongueurMot - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            Else
                termine = True
            End If
        Loop

    End Sub

    Private Sub imparfait_Click(sender As Object, e As EventArgs) Handles imparfait.Click
        ' The imperfect endings are also padded to 7 characters ("enaient" is the longest), which
        ' matches LongueurMot below.
        Dim Imparfaits As String, Actuel() As String = {"enais  ", "enais  ", "enait  ", "enions ", "eniez  ", "enaient"}
        Dim i As Integer
        Imparfaits = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Imparfaits = Imparfaits + pronom(6) + vbTab + radical.Text + Actuel(i) + vbCrLf
            Else
                Imparfaits = Imparfaits + pronom(i) + vbTab + radical.Text + Actuel(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = Imparfaits


        Dim lignelue, LongueurMot As Integer
        Dim termine As Boolean = False
        lignelue = 1
        Do While termine = False
            lignelue = InStr(lignelue + 1, Conjugaison.Text, vbLf)
            If lignelue <> 0 Then
                LongueurMot = 7
                ' The start is the 0-based index of the padded ending's first character, so it
                ' sits just before that line's break.
                Conjugaison.Select(lignelue - LongueurMot - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            Else
                termine = True
            End If
        Loop

    End Sub

    Private Sub futur_Click(sender As Object, e As EventArgs) Handles futur.Click
        ' The future endings are padded to 8 characters because "iendrons" and "iendront" are 8
        ' long. The highlight below uses 8 to match.
        Dim Futurs As String, Actuel() As String = {"iendrai ", "iendras ", "iendra  ", "iendrons", "iendrez ", "iendront"}
        Dim i As Integer
        Futurs = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                Futurs = Futurs + pronom(6) + vbTab + radical.Text + Actuel(i) + vbCrLf
            Else
                Futurs = Futurs + pronom(i) + vbTab + radical.Text + Actuel(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = Futurs


        Dim lignelue, LongueurMot As Integer
        Dim termine As Boolean = False
        lignelue = 1
        Do While termine = False
            lignelue = InStr(lignelue + 1, Conjugaison.Text, vbLf)
            If lignelue <> 0 Then
                LongueurMot = 8
                Conjugaison.Select(lignelue - LongueurMot - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            Else
                termine = True
            End If
        Loop

    End Sub

    Private Sub imperatif_Click(sender As Object, e As EventArgs) Handles imperatif.Click
        ' The imperative has three forms and no pronoun, so the loop runs from 0 to 2 with no
        ' elision test. Each ending is padded to 5 characters.
        Dim Imperatifs As String, Actuel() As String = {"iens ", "enons", "enez "}
        Dim i As Integer
        Imperatifs = ""
        For i = 0 To 2
            Imperatifs = Imperatifs + radical.Text + Actuel(i) + vbCrLf
        Next i
        Conjugaison.Text = Imperatifs


        Dim lignelue, LongueurMot As Integer
        Dim termine As Boolean = False
        lignelue = 1
        Do While termine = False
            lignelue = InStr(lignelue + 1, Conjugaison.Text, vbLf)
            If lignelue <> 0 Then
                LongueurMot = 5
                Conjugaison.Select(lignelue - LongueurMot - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            Else
                termine = True
            End If
        Loop

    End Sub

    Private Sub PasseSimple_Click(sender As Object, e As EventArgs) Handles PasseSimple.Click
        ' The passé simple endings are padded to 6 characters because "inrent" is 6 long, which
        ' matches LongueurMot 6 below.
        Dim PasseSimples As String, Actuel() As String = {"ins   ", "ins   ", "int   ", "înmes ", "întes ", "inrent"}
        Dim i As Integer
        PasseSimples = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                PasseSimples = PasseSimples + pronom(6) + vbTab + radical.Text + Actuel(i) + vbCrLf
            Else
                PasseSimples = PasseSimples + pronom(i) + vbTab + radical.Text + Actuel(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = PasseSimples


        Dim lignelue, LongueurMot As Integer
        Dim termine As Boolean = False
        lignelue = 1
        Do While termine = False
            lignelue = InStr(lignelue + 1, Conjugaison.Text, vbLf)
            If lignelue <> 0 Then
                LongueurMot = 6
                Conjugaison.Select(lignelue - LongueurMot - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Red
            Else
                termine = True
            End If
        Loop

    End Sub

    Private Sub PasseCompose_Click(sender As Object, e As EventArgs) Handles PasseCompose.Click
        Dim PasseComposes As String
        ' The être forms are listed per output line, eight of them, because "il, on" and "elle",
        ' and "ils" and "elles", take different agreement. The repeated "est " and "sont " keep
        ' the indices aligned with PronomSuis.
        Dim Actuel() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim PronomSuis() As String = {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim Avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The avoir path uses "j'" as its first pronoun because every avoir form here starts with
        ' a vowel.
        Dim PronomEu() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer
        PasseComposes = ""
        ' An entry without "*" uses avoir with the participle left unchanged.
        If derniereL <> "*" Then
            For i = 0 To 5
                PasseComposes = PasseComposes + PronomEu(i) + vbTab + Avoir(i) + participe.Text + vbCrLf
            Next i
        Else
            For i = 0 To 2
                PasseComposes = PasseComposes + PronomSuis(i) + vbTab + Actuel(i) + participe.Text + vbCrLf
            Next i
            ' With être the participle agrees with the subject: "e" for elle, "s" for nous, vous
            ' and ils, and "es" for elles. For "venir*" this gives "est venue", "sommes venus" and
            ' "sont venues".
            PasseComposes = PasseComposes + PronomSuis(3) + vbTab + Actuel(3) + participe.Text + "e" + vbCrLf
            For i = 4 To 6
                PasseComposes = PasseComposes + PronomSuis(i) + vbTab + Actuel(i) + participe.Text + "s" + vbCrLf
            Next i
            PasseComposes = PasseComposes + PronomSuis(7) + vbTab + Actuel(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = PasseComposes

        Dim lignelue, LongueurMot As Integer
        lignelue = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                ' The search resumes just after the previous match, so the auxiliaries are found
                ' in line order. lignelue - 1 turns the 1-based result into the 0-based start that
                ' Select expects, and the length includes the trailing space.
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Avoir(i))
                LongueurMot = Avoir(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        Else
            For i = 0 To 7
                ' "est " and "sont " each appear twice. Because every search moves past the
                ' previous hit, the second copy lands on the next line.
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Actuel(i))
                LongueurMot = Actuel(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        End If
    End Sub

    Private Sub PlusParfait_Click(sender As Object, e As EventArgs) Handles PlusParfait.Click
        Dim PlusParfaits As String
        ' These are the être imperfect forms, eight of them, lined up with PronomEtais for the
        ' same agreement split as in the passé composé.
        Dim Actuel() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        ' This list starts with "j'" because "étais" begins with a vowel, unlike the "je" used
        ' before "suis".
        Dim PronomEtais() As String = {"j' 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        Dim Avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim PronomEu() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer
        PlusParfaits = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                PlusParfaits = PlusParfaits + PronomEu(i) + vbTab + Avoir(i) + participe.Text + vbCrLf
            Next i
        Else
            For i = 0 To 2
                PlusParfaits = PlusParfaits + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + vbCrLf
            Next i
            PlusParfaits = PlusParfaits + PronomEtais(3) + vbTab + Actuel(3) + participe.Text + "e" + vbCrLf
            For i = 4 To 6
                PlusParfaits = PlusParfaits + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + "s" + vbCrLf
            Next i
            PlusParfaits = PlusParfaits + PronomEtais(7) + vbTab + Actuel(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = PlusParfaits

        Dim lignelue, LongueurMot As Integer
        lignelue = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Avoir(i))
                LongueurMot = Avoir(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        Else
            For i = 0 To 7
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Actuel(i))
                LongueurMot = Actuel(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        End If
    End Sub

    Private Sub PasseAnterieur_Click(sender As Object, e As EventArgs) Handles PasseAnterieur.Click
        Dim PasseAnterieurs As String
        ' "fus  " and "fut  " carry two trailing spaces. The highlight uses each string's own
        ' Length, and InStr still matches because the built text contains these exact strings.
        Dim Actuel() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        ' This list starts with "je" because "fus" begins with a consonant.
        Dim PronomEtais() As String = {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        ' These are the avoir forms of the passé antérieur. All of them start with a vowel, so
        ' PronomEu keeps "j'".
        Dim Avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim PronomEu() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer
        PasseAnterieurs = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                PasseAnterieurs = PasseAnterieurs + PronomEu(i) + vbTab + Avoir(i) + participe.Text + vbCrLf
            Next i
        Else
            For i = 0 To 2
                PasseAnterieurs = PasseAnterieurs + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + vbCrLf
            Next i
            PasseAnterieurs = PasseAnterieurs + PronomEtais(3) + vbTab + Actuel(3) + participe.Text + "e" + vbCrLf
            For i = 4 To 6
                PasseAnterieurs = PasseAnterieurs + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + "s" + vbCrLf
            Next i
            PasseAnterieurs = PasseAnterieurs + PronomEtais(7) + vbTab + Actuel(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = PasseAnterieurs

        Dim lignelue, LongueurMot As Integer
        lignelue = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Avoir(i))
                LongueurMot = Avoir(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        Else
            For i = 0 To 7
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Actuel(i))
                LongueurMot = Actuel(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        End If
    End Sub

    Private Sub FuturAnterieur_Click(sender As Object, e As EventArgs) Handles FuturAnterieur.Click
        Dim FuturAnterieurs As String
        ' These are the être future forms. "sera " and "seront " repeat so the indices stay
        ' aligned with the split pronouns.
        Dim Actuel() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim PronomEtais() As String = {"je 		", "tu 		", "il, on 	", "elle 		", "nous 	", "vous 	", "ils 		", "elles 	"}
        ' These are the avoir future forms, each followed by the participle unchanged.
        Dim Avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim PronomEu() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer
        FuturAnterieurs = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                FuturAnterieurs = FuturAnterieurs + PronomEu(i) + vbTab + Avoir(i) + participe.Text + vbCrLf
            Next i
        Else
            For i = 0 To 2
                FuturAnterieurs = FuturAnterieurs + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + vbCrLf
            Next i
            FuturAnterieurs = FuturAnterieurs + PronomEtais(3) + vbTab + Actuel(3) + participe.Text + "e" + vbCrLf
            For i = 4 To 6
                FuturAnterieurs = FuturAnterieurs + PronomEtais(i) + vbTab + Actuel(i) + participe.Text + "s" + vbCrLf
            Next i
            FuturAnterieurs = FuturAnterieurs + PronomEtais(7) + vbTab + Actuel(7) + participe.Text + "es" + vbCrLf
        End If
        Conjugaison.Text = FuturAnterieurs

        Dim lignelue, LongueurMot As Integer
        lignelue = 1
        If derniereL <> "*" Then
            For i = 0 To 5
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Avoir(i))
                LongueurMot = Avoir(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        Else
            For i = 0 To 7
                lignelue = InStr(lignelue + 1, Conjugaison.Text, Actuel(i))
                LongueurMot = Actuel(i).Length
                Conjugaison.Select(lignelue - 1, LongueurMot)
                Conjugaison.SelectionColor = System.Drawing.Color.Blue
            Next i
        End If
    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
        Dim verbe As String
        verbe = Verbes.SelectedItem.ToString
        ' The last character of the list item is read before anything is stripped, so a "*"
        ' marking an être verb is recorded in derniereL.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            ' Only the single trailing "*" is removed. For an item "venir*", infinitif becomes
            ' "venir", the radical "v" and the participle "venu".
            infinitif.Text = verbe.Substring(0, Len(Verbes.SelectedItem) - 1)
        Else
            infinitif.Text = verbe
        End If
        ' The infinitive needs at least four characters, or Substring throws. For "tenir", the
        ' radical is "t", the participle "tenu" and premiereL "t".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4) ' On retire "enir"
        participe.Text = radical.Text + "enu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated runs every time the form regains focus. It reloads the verb from Aconjuguer
    ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeVenir_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Leaving when the value is unchanged keeps whatever Verbes last selected on screen.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        Dim verbe As String
        verbe = Aconjuguer
        ' This repeats the derivation in Verbes_SelectedIndexChanged. Both must stay in step,
        ' because the tense buttons read only these fields and controls.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbe.Substring(0, Aconjuguer.Length - 1)
        Else
            infinitif.Text = verbe
        End If
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4) ' On retire "enir"
        participe.Text = radical.Text + "enu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
