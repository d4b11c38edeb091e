''' <summary>
''' Shows a verb's conjugation in the Conjugaison rich text box, with one button for each tense. The
''' verb comes either from a pick in Verbes or from Aconjuguer. Verbes_SelectedIndexChanged and the
''' Activated handler both fill infinitif, radical, participe and the field premiereL. Every tense
''' handler reads those, so one of them must run before a tense button gives useful text. Simple
''' tenses build each row from pronoun, radical and a fixed-width ending, then paint the ending red.
''' Compound tenses build each row from pronoun, auxiliary form and participe, then paint the
''' auxiliary blue.
''' </summary>
Public Class TroisiemeLuire

  'Variables globale
  Dim premiereL As String
  ''' <summary>
  ''' Holds the Aconjuguer value last copied into the labels, so the Activated handler can tell
  ''' whether it has changed; it starts as Nothing.
  ''' </summary>
  Dim dernierAconjuguer As String

  ''' <summary>
  ''' Indexes 0 to 5 are the six persons in order, and index 6 is the elided first person used
  ''' before a vowel. The trailing tabs, plus the tab added to each row, line the verb up in one
  ''' column.
  ''' </summary>
  Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab,
                              "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
  Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
    ' Every ending is padded with spaces to exactly five characters, because the colouring loop
    ' selects a fixed five characters before each line break. An ending of any other length would
    ' shift the red highlight.
    Dim termi() As String = {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      ' Only the first row switches to pronom(6), and only when premiereL is a, e, i, o, u or é;
      ' every other row uses pronom(c) directly.
      If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
        cc = cc & pronom(6) & vbTab & radical.Text & termi(c) & vbCrLf
      Else
        cc = cc & pronom(c) & vbTab & radical.Text & termi(c) & vbCrLf
      End If
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir : 
    Conjugaison.Text = cc
    ' Pour colorier le radical :
    Dim debut As Integer = 1
    ' Starting at 1 makes the first search begin at position 2; the loop ends when InStr returns 0
    ' after the last row.
    Do While debut <> 0
      'Recherche à partir de la position debut+1, la première occurence de vbLf.
      debut = InStr(debut + 1, Conjugaison.Text, vbLf)
      If debut = 0 Then Exit Do
      ' A RichTextBox stores each vbCrLf as a single vbLf, so each row ends in one character.
      ' InStr gives its 1-based position p, and the five-character ending starts at 0-based index
      ' p-6. For example, "je " plus two tabs, one more tab, a two-letter radical and "is   " puts
      ' vbLf at p = 14, and Select(8, 5) covers characters 9 to 13.
      Conjugaison.Select(debut - 6, 5)
      Conjugaison.SelectionColor = Color.Red
    Loop
  End Sub

  Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
    ' Padded to seven characters to match the Select(debut - 8, 7) below; the same reasoning as in
    ' the present applies, only wider.
    Dim terminaisons() As String = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
        cc = cc & pronom(6) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      Else
        cc = cc & pronom(c) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      End If
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc
    ' Pour colorier le radical 
    Dim debut As Integer = 1
    Do While debut <> 0
      'Recherche à partir de la position debut+1, la première occurence de vbLf.
      debut = InStr(debut + 1, Conjugaison.Text, vbLf)
      If debut = 0 Then Exit Do
      Conjugaison.Select(debut - 8, 7)
      Conjugaison.SelectionColor = Color.Red
    Loop
  End Sub

  Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
    ' Padded to five characters like the present, so the same debut - 6 and length 5 selection
    ' lines up.
    Dim terminaisons() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
        cc = cc & pronom(6) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      Else
        cc = cc & pronom(c) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      End If
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc
    ' Pour colorier le radical 
    Dim debut As Integer = 1
    Do While debut <> 0
      'Recherche à partir de la position debut+1, la première occurence de vbLf.
      debut = InStr(debut + 1, Conjugaison.Text, vbLf)
      If debut = 0 Then Exit Do
      Conjugaison.Select(debut - 6, 5)
      Conjugaison.SelectionColor = Color.Red
    Loop
  End Sub

  Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
    ' The imperative has only three persons and no pronoun, so each row is just radical plus a
    ' five-character ending. Three rows means the loop stops at 3.
    Dim terminaisons() As String = {"is   ", "isons", "isez "}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      cc = cc & radical.Text & terminaisons(c) & vbCrLf
      c = c + 1
    Loop Until c = 3
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc
    ' Pour colorier le radical 
    Dim debut As Integer = 1
    Do While debut <> 0
      'Recherche à partir de la position debut+1, la première occurence de vbLf.
      debut = InStr(debut + 1, Conjugaison.Text, vbLf)
      If debut = 0 Then Exit Do
      Conjugaison.Select(debut - 6, 5)
      Conjugaison.SelectionColor = Color.Red
    Loop
  End Sub

  Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
    ' Seven characters each, with î counting as one character, so "isîmes " and "isîtes " still
    ' fit the Select(debut - 8, 7) below.
    Dim terminaisons() As String = {"isis   ", "isis   ", "isit   ", "isîmes ", "isîtes ", "isirent"}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And c = 0 Then
        cc = cc & pronom(6) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      Else
        cc = cc & pronom(c) & vbTab & radical.Text & terminaisons(c) & vbCrLf
      End If
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc
    ' Pour colorier le radical 
    Dim debut As Integer = 1
    Do While debut <> 0
      'Recherche à partir de la position debut+1, la première occurence de vbLf.
      debut = InStr(debut + 1, Conjugaison.Text, vbLf)
      If debut = 0 Then Exit Do
      Conjugaison.Select(debut - 8, 7)
      Conjugaison.SelectionColor = Color.Red
    Loop
  End Sub

  Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
    Dim terminaisons() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
    ' This local array hides the class field. Index 0 is already the elided form, because every
    ' auxiliary form here begins with a vowel, and there is no index 6.
    Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
                              "ils, elles " & vbTab}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      ' The auxiliary form comes before participe, so premiereL plays no part in compound tenses.
      cc = cc & pronom(c) & vbTab & terminaisons(c) & participe.Text & vbCrLf
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc
    'Le code pour le colorier "as" en bleu
    Dim debut As Integer = 1
    Dim longeur As Integer
    Dim lettre As Integer = 0
    Do While lettre <> 6
      ' Each search starts one past the previous match, so the forms are found in row order. A
      ' form listed twice, such as avais or eus, therefore lands on its second row the second
      ' time.
      debut = InStr(debut + 1, Conjugaison.Text, terminaisons(lettre))
      longeur = terminaisons(lettre).Length
      ' InStr is 1-based and Select is 0-based, hence debut - 1; the whole form, including its
      ' trailing space, is painted.
      Conjugaison.Select(debut - 1, longeur)
      Conjugaison.SelectionColor = Color.Blue
      lettre = lettre + 1
    Loop
  End Sub

  Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
    ' The first and second persons share "avais ", which relies on the forward-moving search in
    ' the colouring loop below.
    Dim terminaisons() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
    Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
                              "ils, elles " & vbTab}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      cc = cc & pronom(c) & vbTab & terminaisons(c) & participe.Text & vbCrLf
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc

    'Le code pour le colorier "as" en bleu
    Dim debut As Integer = 1
    Dim longeur As Integer
    Dim lettre As Integer = 0
    Do While lettre <> 6
      debut = InStr(debut + 1, Conjugaison.Text, terminaisons(lettre))
      longeur = terminaisons(lettre).Length
      Conjugaison.Select(debut - 1, longeur)
      Conjugaison.SelectionColor = Color.Blue
      lettre = lettre + 1
    Loop
  End Sub

  Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
    ' "eus " appears twice for the same reason as in PlusParfait, and the search from debut + 1
    ' separates them.
    Dim terminaisons() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
    Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
                              "ils, elles " & vbTab}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      cc = cc & pronom(c) & vbTab & terminaisons(c) & participe.Text & vbCrLf
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc

    'Le code pour le colorier "as" en bleu
    Dim debut As Integer = 1
    Dim longeur As Integer
    Dim lettre As Integer = 0
    Do While lettre <> 6
      debut = InStr(debut + 1, Conjugaison.Text, terminaisons(lettre))
      longeur = terminaisons(lettre).Length
      Conjugaison.Select(debut - 1, longeur)
      Conjugaison.SelectionColor = Color.Blue
      lettre = lettre + 1
    Loop
  End Sub

  Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
    ' Same layout as the other compound tenses; only the auxiliary forms differ.
    Dim terminaisons() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
    Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab,
                              "ils, elles " & vbTab}
    Dim cc As String = ""
    Dim c As Integer = 0
    Do
      cc = cc & pronom(c) & vbTab & terminaisons(c) & participe.Text & vbCrLf
      c = c + 1
    Loop Until c = 6
    ' Méthode alternative pour remplir :
    Conjugaison.Text = cc

    'Le code pour le colorier "as" en bleu
    Dim debut As Integer = 1
    Dim longeur As Integer
    Dim lettre As Integer = 0
    Do While lettre <> 6
      debut = InStr(debut + 1, Conjugaison.Text, terminaisons(lettre))
      longeur = terminaisons(lettre).Length
      Conjugaison.Select(debut - 1, longeur)
      Conjugaison.SelectionColor = Color.Blue
      lettre = lettre + 1
    Loop
  End Sub

  Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

  End Sub

  Private Sub Verbes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Verbes.SelectedIndexChanged
    ' Runs when a verb is picked and replaces whatever the Activated handler loaded. Later
    ' activations keep it unless Aconjuguer changes.
    infinitif.Text = Verbes.SelectedItem.ToString
    ' The radical is the infinitive minus its last three characters, so a six-letter infinitive
    ' gives a three-letter radical. Text shorter than three characters makes Substring throw.
    radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
    ' The past participle used by all compound tenses is the radical followed by "i".
    participe.Text = radical.Text + "i"
    ' This first character decides the elision of je in the simple tenses.
    premiereL = infinitif.Text.Substring(0, 1)
  End Sub
  ''' <summary>
  ''' This runs on every activation, not only the first, so it sets the labels back from Aconjuguer
  ''' only when it has changed since the last load, so a verb picked in Verbes is kept.
  ''' </summary>
  Private Sub TroisiemeLuire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    If Aconjuguer = dernierAconjuguer Then Exit Sub
    dernierAconjuguer = Aconjuguer
    infinitif.Text = Aconjuguer
    ' Same derivation as in Verbes_SelectedIndexChanged. The two must stay in step so both paths
    ' give the tense handlers the same radical, participe and premiereL.
    radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
    participe.Text = radical.Text + "i"
    premiereL = infinitif.Text.Substring(0, 1)
  End Sub

  Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

  End Sub
End Class
