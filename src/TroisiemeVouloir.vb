''' <summary>
''' Displays the conjugation of a verb conjugated like vouloir in the Conjugaison box.
''' Verbes_SelectedIndexChanged and the Activated handler split the infinitive into a stem and a
''' past participle, and store them in the radical and participe labels and the premiereL field,
''' which the tense handlers then read. Each simple-tense button appends fixed endings to the stem
''' and colours them red. Each compound-tense button pairs an avoir form with the participle and
''' colours the auxiliary blue. A tense button only gives sensible rows after one of the two loaders
''' has run.
''' </summary>
Public Class TroisiemeVouloir
    ''' <summary>
    ''' Holds the first character of the infinitive. A tense handler uses the elided pronoun
    ''' pronom(6) for the first row only when this is one of the lowercase letters a, e, i, o, u or
    ''' é.
    ''' </summary>
    Dim premiereL As String 'premiere lettre pour insérer un apostrophe si nécessaire
    ''' <summary>
    ''' Last Aconjuguer value the Activated handler copied into the labels, compared on every
    ''' activation to decide whether to reload them.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 are the six persons in order, and index 6 is the elided first person. The
    ''' trailing tabs differ per pronoun so that the stems line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab} 'tableau contenant les pronoms
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        'numérotage du tableau des terminaisons : 1=eux;2=eux;3=eut;4=oulons;5=oulez;6=eulent
        Dim conjug(5) As String
        Dim texte As String
        Dim a As Integer
        ' Every ending is padded with spaces to six characters, so the colouring loop can select
        ' the same fixed width before each line feed.
        conjug(0) = "eux   "
        conjug(1) = "eux   "
        conjug(2) = "eut   "
        conjug(3) = "oulons"
        conjug(4) = "oulez "
        conjug(5) = "eulent"
       
        texte = ""
        For a = 0 To 5

            ' Only row 0 can elide, so the vowel test is combined with a = 0. For example, a verb
            ' starting with o gets j' plus the stem on the first row and the normal pronouns on
            ' all the others.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & conjug(a) + vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text & conjug(a) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' mise en couleur de la terminaison
        a = 1
        ' InStr is 1-based and Select is 0-based. With the line feed at position a, a start of a -
        ' 7 and a length of 6 cover the six characters just before it, which is the padded ending.
        ' Searching from a + 1 skips the previous line feed, and the loop ends when InStr returns
        ' 0 after the last row.
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'retour chariot
            If a = 0 Then Exit While
            Conjugaison.Select(a - 7, 6) 'nbre de caractères terminaison y compris l'apostrophe
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        'numérotage du tableau des terminaisons : 1=oulais;2=oulais;3=oulait;4=oulions;5=ouliez;6=oulaient
        Dim conjug(5) As String
        Dim texte As String
        Dim a As Integer
        ' Endings are padded to eight characters, the width of oulaient, to match Select(a - 9, 8)
        ' below.
        conjug(0) = "oulais  "
        conjug(1) = "oulais  "
        conjug(2) = "oulait  "
        conjug(3) = "oulions "
        conjug(4) = "ouliez  "
        conjug(5) = "oulaient"

        texte = ""
        For a = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & conjug(a) + vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text & conjug(a) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        a = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'retour chariot
            If a = 0 Then Exit While
            Conjugaison.Select(a - 9, 8) 'nbre de caractères terminaison y compris l'apostrophe
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        'numérotage du tableau des terminaisons : 1=oudrai;2=oudras;3=oudra;4=oudrons;5=oudrez;6=oudront
        Dim conjug(5) As String
        Dim texte As String
        Dim a As Integer
        ' Padded to seven characters, the width of oudrons and oudront, to match Select(a - 8, 7)
        ' below.
        conjug(0) = "oudrai "
        conjug(1) = "oudras "
        conjug(2) = "oudra  "
        conjug(3) = "oudrons"
        conjug(4) = "oudrez "
        conjug(5) = "oudront"

        texte = ""
        For a = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & conjug(a) + vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text & conjug(a) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        a = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'retour chariot
            If a = 0 Then Exit While
            Conjugaison.Select(a - 8, 7) 'nbre de caractères terminaison y compris l'apostrophe
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' The imperative has three persons and no pronouns, so each row is just the stem plus an
    ''' ending and there is no elision check.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        'numérotage du tableau des terminaisons : 1=euille;2=oulons;3=euillez
        Dim conjug(2) As String
        Dim texte As String
        Dim a As Integer
        conjug(0) = "euille "
        conjug(1) = "oulons "
        conjug(2) = "euillez"

        texte = ""
        For a = 0 To 2
            texte = texte & radical.Text & conjug(a) + vbCrLf
        Next
        Conjugaison.Text = texte
        a = 1
        While a <> 0                                                             'mise en couleur
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'retour chariot
            If a = 0 Then Exit While
            ' Endings are seven characters wide, so the same offset as in the future tense
            ' applies.
            Conjugaison.Select(a - 8, 7) 'nbre de caractères terminaison y compris l'apostrophe
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'numérotage du tableau des terminaisons : 1=oulus;2=oulus;3=oulut;4=oulûmes;5=oulûtes;6=oulurent
        Dim conjug(5) As String
        Dim texte As String
        Dim a As Integer
        Dim b As String
        b = radical.Text.Substring(0, Len(radical.Text) - 1)
        ' Padded to eight characters, the width of oulurent, for the Select(a - 9, 8) call below.
        conjug(0) = "oulus   "
        conjug(1) = "oulus   "
        conjug(2) = "oulut   "
        conjug(3) = "oulûmes "
        conjug(4) = "oulûtes "
        conjug(5) = "oulurent"

        texte = ""
        For a = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & conjug(a) + vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text & conjug(a) + vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        a = 1
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf) 'retour chariot
            If a = 0 Then Exit While
            Conjugaison.Select(a - 9, 8) 'nbre de caractères terminaison y compris l'apostrophe
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        'auxiliaire avoir : 1=ai ;2=as ;3=a ;4=avons ; 5= avez ; 6=ont
        Dim base(5) As String
        Dim sujet(5) As String
        Dim texte As String
        Dim a As Integer
        Dim lgtv As Integer
        Dim b As Integer
        base(0) = "ai "
        base(1) = "as "
        base(2) = "a "
        base(3) = "avons "
        base(4) = "avez "
        base(5) = "ont "
        ' The first subject is always the elided j' because every auxiliary form in these tenses
        ' starts with a vowel. Row 2 ends with a space instead of a tab.
        sujet(0) = "j' " & vbTab & vbTab
        sujet(1) = "tu " & vbTab & vbTab
        sujet(2) = "il, elle, on " & " "
        sujet(3) = "nous " & vbTab
        sujet(4) = "vous " & vbTab
        sujet(5) = "ils, elles " & vbTab
        texte = ""
        For a = 0 To 5
            ' Each row is the subject, a tab, the auxiliary with its trailing space, and then the
            ' participle from the participe label.
            texte = texte & sujet(a) & vbTab & base(a) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = texte
        ' mise en couleur des auxiliaires
        a = 1
        ' Each auxiliary is searched for starting one past the previous match, and Select uses a -
        ' 1 to convert InStr's 1-based result. For example, ai is found at 7 after "j' " and three
        ' tabs, so characters 6 to 8 (0-based) turn blue and the search for as starts at 8.
        For b = 0 To 5
            a = InStr(a + 1, Conjugaison.Text, base(b))
            lgtv = base(b).Length
            Conjugaison.Select(a - 1, lgtv)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        'auxiliaire avoir : plus que parfait : 1=avais ;2=avais ;3=avait ;4=avions ; 5= aviez ; 6=avaient
        Dim base(5) As String
        Dim sujet(5) As String
        Dim texte As String
        Dim a As Integer
        Dim lgtv As Integer
        Dim b As Integer
        base(0) = "avais "
        base(1) = "avais "
        base(2) = "avait "
        base(3) = "avions "
        base(4) = "aviez "
        base(5) = "avaient "
        sujet(0) = "j' " & vbTab & vbTab
        sujet(1) = "tu " & vbTab & vbTab
        sujet(2) = "il, elle, on " & " "
        sujet(3) = "nous " & vbTab
        sujet(4) = "vous " & vbTab
        sujet(5) = "ils, elles " & vbTab
        texte = ""
        For a = 0 To 5
            texte = texte & sujet(a) & vbTab & base(a) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = texte
        ' mise en couleur des auxiliaires
        a = 1
        ' avais appears twice. Because the second search begins just after the first hit, it lands
        ' on the tu row rather than colouring the je row again.
        For b = 0 To 5
            a = InStr(a + 1, Conjugaison.Text, base(b))
            lgtv = base(b).Length
            Conjugaison.Select(a - 1, lgtv)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        'auxiliaire avoir : passé antérieur : 1=eus ;2=eus ;3=eut ;4=eûmes ; 5= eûtes ; 6=eurent
        Dim base(5) As String
        Dim sujet(5) As String
        Dim texte As String
        Dim a As Integer
        Dim lgtv As Integer
        Dim b As Integer
        base(0) = "eus "
        base(1) = "eus "
        base(2) = "eut "
        base(3) = "eûmes "
        base(4) = "eûtes "
        base(5) = "eurent "
        sujet(0) = "j' " & vbTab & vbTab
        sujet(1) = "tu " & vbTab & vbTab
        sujet(2) = "il, elle, on " & " "
        sujet(3) = "nous " & vbTab
        sujet(4) = "vous " & vbTab
        sujet(5) = "ils, elles " & vbTab
        texte = ""
        For a = 0 To 5
            texte = texte & sujet(a) & vbTab & base(a) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = texte
        ' mise en couleur des auxiliaires
        a = 1
        ' eus also repeats for je and tu, and the moving start position sends each search to its
        ' own row.
        For b = 0 To 5
            a = InStr(a + 1, Conjugaison.Text, base(b))
            lgtv = base(b).Length
            Conjugaison.Select(a - 1, lgtv)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        'auxiliaire avoir : futur antérieur : 1=aurai ;2=auras ;3=aura ;4=aurons ; 5= aurez ; 6=auront
        Dim base(5) As String
        Dim sujet(5) As String
        Dim texte As String
        Dim a As Integer
        Dim lgtv As Integer
        Dim b As Integer
        ' The trailing space in each form keeps aura from matching inside aurai or auras, so the
        ' third search finds row 2.
        base(0) = "aurai "
        base(1) = "auras "
        base(2) = "aura "
        base(3) = "aurons "
        base(4) = "aurez "
        base(5) = "auront "
        sujet(0) = "j' " & vbTab & vbTab
        sujet(1) = "tu " & vbTab & vbTab
        sujet(2) = "il, elle, on " & " "
        sujet(3) = "nous " & vbTab
        sujet(4) = "vous " & vbTab
        sujet(5) = "ils, elles " & vbTab
        texte = ""
        For a = 0 To 5
            texte = texte & sujet(a) & vbTab & base(a) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = texte
        ' mise en couleur des auxiliaires
        a = 1
        For b = 0 To 5
            a = InStr(a + 1, Conjugaison.Text, base(b))
            lgtv = base(b).Length
            Conjugaison.Select(a - 1, lgtv)
            Conjugaison.SelectionColor = Color.Blue
        Next
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem is the infinitive minus its last six characters. For example, vouloir (7
        ' characters) gives v, so the present reads veux and the participle voulu. An infinitive
        ' shorter than six characters would make Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        participe.Text = radical.Text + "oulu"
        ' Taken from the infinitive rather than the stem, so the elision check sees the verb's own
        ' first letter.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeVouloir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs every time the window becomes active, so the labels are reset from Aconjuguer
        ' only when it has changed since the last load, so a verb picked in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Uses the same derivation as Verbes_SelectedIndexChanged, so both paths leave radical,
        ' participe and premiereL consistent for the tense handlers.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        participe.Text = radical.Text + "oulu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
