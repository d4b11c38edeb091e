''' <summary>
''' Displays conjugations of a verb in a rich-text box. A verb is loaded either from the Verbes list
''' or, on activation, from Aconjuguer; loading fills the radical and participe text boxes and
''' records the verb's last character in derniereL. Each tense button then builds a table. Simple
''' tenses use the radical with red endings, and compound tenses use an être auxiliary plus the
''' participle, with blue auxiliaries. A trailing "#" on the infinitive marks a verb with no
''' participle: it is stripped on load and makes every compound tense show a notice instead of a
''' table. The buttons read only the text boxes and derniereL, so a verb must be loaded before they
''' produce meaningful output.
''' </summary>
Public Class TroisiemeNaitre
    ''' <summary>
    ''' First character of the loaded infinitive, rewritten on every load.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value loaded on activation, so reactivating the form with the same verb
    ''' skips the reload; choosing from Verbes does not change it.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Last character of the infinitive as received, taken before any "#" is stripped; "#" here
    ''' makes the compound-tense handlers refuse to build a table. It stays Nothing until a verb is
    ''' loaded.
    ''' </summary>
    Dim derniereL As String
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        ' Every ending is padded with spaces to exactly 7 characters, because the colouring loop
        ' selects a fixed width back from each line feed.
        Dim Terminaison() As String = {"ais    ", "ais    ", "aît    ", "aissons", "aissez ", "aissent"}
        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim X As Integer
        Dim Q As Integer
        Dim T As String = ""
        ' Each row is pronoun, tab, radical, ending, CR LF; the pronouns carry their own tabs so
        ' the verb forms line up in one column.
        For Q = 0 To 5
            T = T + Pronoms(Q) + vbTab + radical.Text + Terminaison(Q) + vbCrLf
        Next
        Conjugaison.Text = T
        X = 1
        ' Starting X at 1 and searching from X + 1 finds each row's line feed in turn, until InStr
        ' returns 0 after the last row.
        Do While X <> 0
            X = InStr(X + 1, Conjugaison.Text, vbLf)
            If X = 0 Then
                Exit Do
            Else
                ' The selection assumes the ending sits right before the line feed. With radical
                ' "conn", the first ending occupies 0-based 10 to 16; a line feed right after it
                ' is found at 1-based X = 18, giving Select(10, 7).
                Conjugaison.Select(X - 8, 7)
                Conjugaison.SelectionColor = Color.Red

            End If
        Loop
    End Sub


    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Imperfect endings are padded to 9 characters, so the selection below starts 10 back from
        ' each line feed and takes 9.
        Dim Terminaison() As String = {"aissais  ", "aissais  ", "aissait  ", "aissions ", "aissiez  ", "aissaient"}

        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim X As Integer
        Dim Q As Integer
        Dim T As String = ""
        For Q = 0 To 5
            T = T + Pronoms(Q) + vbTab + radical.Text + Terminaison(Q) + vbCrLf
        Next
        Conjugaison.Text = T
        X = 1
        Do While X <> 0
            X = InStr(X + 1, Conjugaison.Text, vbLf)
            If X = 0 Then
                Exit Do
            Else
                Conjugaison.Select(X - 10, 9)
                Conjugaison.SelectionColor = Color.Red

            End If
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Future endings keep the 7-character width of the present, so the same selection offsets
        ' apply.
        Dim Terminaison() As String = {"aîtrai ", "aîtras ", "aîtra  ", "aîtrons", "aîtrez ", "aîtront"}

        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim X As Integer
        Dim Q As Integer
        Dim T As String = ""
        For Q = 0 To 5
            T = T + Pronoms(Q) + vbTab + radical.Text + Terminaison(Q) + vbCrLf
        Next
        Conjugaison.Text = T
        X = 1
        Do While X <> 0
            X = InStr(X + 1, Conjugaison.Text, vbLf)
            If X = 0 Then
                Exit Do
            Else
                Conjugaison.Select(X - 8, 7)
                Conjugaison.SelectionColor = Color.Red

            End If
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only three rows and no pronouns; each line is radical plus a 7-character ending,
        ' coloured with the same offsets as the present.
        Dim Terminaison() As String = {"ais    ", "aissons", "aissez "}
        Dim X As Integer
        Dim Q As Integer
        Dim T As String = ""
        For Q = 0 To 2
            T = T + radical.Text + Terminaison(Q) + vbCrLf
        Next
        Conjugaison.Text = T
        X = 1
        Do While X <> 0
            X = InStr(X + 1, Conjugaison.Text, vbLf)
            If X = 0 Then
                Exit Do
            Else
                Conjugaison.Select(X - 8, 7)
                Conjugaison.SelectionColor = Color.Red

            End If
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' These endings are 8 characters wide, matching Select(X - 9, 8) below.
        Dim Terminaison() As String = {"aquis   ", "aquis   ", "aquit   ", "aquîmes ", "aquîtes ", "aquirent"}
        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim X As Integer
        Dim Q As Integer
        Dim T As String = ""
        For Q = 0 To 5
            T = T + Pronoms(Q) + vbTab + radical.Text + Terminaison(Q) + vbCrLf
        Next
        Conjugaison.Text = T
        X = 1
        Do While X <> 0
            X = InStr(X + 1, Conjugaison.Text, vbLf)
            If X = 0 Then
                Exit Do
            Else
                Conjugaison.Select(X - 9, 8)
                Conjugaison.SelectionColor = Color.Red

            End If
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        ' Eight rows rather than six: il/on and elle, and ils and elles, are separate so the
        ' participle can agree; Auxiliaire(Q) pairs with Pronoms(Q).
        Dim Auxiliaire() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}

        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim T As String
        ' A verb loaded with a trailing "#" has an empty participle, so a notice replaces the
        ' table.
        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If


        T = ""
        Dim Q As Integer
        Dim X As Integer
        For Q = 0 To 2
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + vbCrLf
        Next
        ' For agreement, elle adds "e", rows 4 to 6 (nous, vous, ils) add "s" and elles adds "es";
        ' with participle "conné" these give "connée", "connés" and "connées".
        T = T + Pronoms(3) + vbTab + Auxiliaire(3) + participe.Text + "e" + vbCrLf

        For Q = 4 To 6
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + "s" + vbCrLf
        Next
        T = T + Pronoms(7) + vbTab + Auxiliaire(7) + participe.Text + "es" + vbCrLf

        Conjugaison.Text = T
        X = 1
        Dim L As Integer
        ' Each search starts just after the previous match, so repeated forms such as "est " and
        ' "sont " land on successive rows. InStr is 1-based, hence X - 1 for Select, and the
        ' highlight length includes the trailing space.
        For Q = 0 To 7
            X = InStr(X + 1, Conjugaison.Text, Auxiliaire(Q))
            L = Auxiliaire(Q).Length()
            Conjugaison.Select(X - 1, L)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click

        Dim Auxiliaire() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}

        ' Same layout as the passé composé but with "j' " for the first person, since the
        ' auxiliary begins with a vowel.
        Dim Pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim T As String
        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If


        T = ""
        Dim Q As Integer
        Dim X As Integer
        For Q = 0 To 2
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + vbCrLf
        Next
        T = T + Pronoms(3) + vbTab + Auxiliaire(3) + participe.Text + "e" + vbCrLf

        For Q = 4 To 6
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + "s" + vbCrLf
        Next
        T = T + Pronoms(7) + vbTab + Auxiliaire(7) + participe.Text + "es" + vbCrLf

        Conjugaison.Text = T
        X = 1
        Dim L As Integer
        For Q = 0 To 7
            X = InStr(X + 1, Conjugaison.Text, Auxiliaire(Q))
            L = Auxiliaire(Q).Length()
            Conjugaison.Select(X - 1, L)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub


    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click

        ' Some entries carry two trailing spaces, and the blue highlight covers the full entry
        ' length, padding included.
        Dim Auxiliaire() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}

        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim T As String
        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If


        T = ""
        Dim Q As Integer
        Dim X As Integer
        For Q = 0 To 2
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + vbCrLf
        Next
        T = T + Pronoms(3) + vbTab + Auxiliaire(3) + participe.Text + "e" + vbCrLf

        For Q = 4 To 6
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + "s" + vbCrLf
        Next
        T = T + Pronoms(7) + vbTab + Auxiliaire(7) + participe.Text + "es" + vbCrLf

        Conjugaison.Text = T
        X = 1
        Dim L As Integer
        For Q = 0 To 7
            X = InStr(X + 1, Conjugaison.Text, Auxiliaire(Q))
            L = Auxiliaire(Q).Length()
            Conjugaison.Select(X - 1, L)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click

        ' Future auxiliaries; rows, agreement and colouring follow the passé composé handler step
        ' for step.
        Dim Auxiliaire() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}

        Dim Pronoms() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim T As String
        If derniereL = "#" Then
            Conjugaison.Text = " n'existe pas pour ce verbe"
            Exit Sub
        End If


        T = ""
        Dim Q As Integer
        Dim X As Integer
        For Q = 0 To 2
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + vbCrLf
        Next
        T = T + Pronoms(3) + vbTab + Auxiliaire(3) + participe.Text + "e" + vbCrLf

        For Q = 4 To 6
            T = T + Pronoms(Q) + vbTab + Auxiliaire(Q) + participe.Text + "s" + vbCrLf
        Next
        T = T + Pronoms(7) + vbTab + Auxiliaire(7) + participe.Text + "es" + vbCrLf

        Conjugaison.Text = T
        X = 1
        Dim L As Integer
        For Q = 0 To 7
            X = InStr(X + 1, Conjugaison.Text, Auxiliaire(Q))
            L = Auxiliaire(Q).Length()
            Conjugaison.Select(X - 1, L)
            Conjugaison.SelectionColor = Color.Blue

        Next
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The list item is the infinitive, optionally followed by "#".
        infinitif.Text = Verbes.SelectedItem.ToString
        ' This is taken before stripping, so derniereL is "#" for marked verbs; an empty item
        ' makes Substring throw.
        derniereL = infinitif.Text.Substring(Len(infinitif.Text) - 1, 1)
        If derniereL = "#" Then
            infinitif.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 1)
            ' Drops the last five characters of the infinitive, so "connaître" (9 characters)
            ' gives radical "conn"; the infinitive must be at least five characters long after
            ' stripping.
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = ""
        Else
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            ' The participle is the radical plus "é", so "conn" gives "conné".
            participe.Text = radical.Text + "é"
        End If
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Private Sub TroisiemeNaitre_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Skips reloading when Aconjuguer is unchanged since the last activation, so a verb picked
        ' from Verbes in between stays displayed.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same loading steps as Verbes_SelectedIndexChanged; Aconjuguer must be non-empty and at
        ' least five characters long after any "#" is removed.
        derniereL = infinitif.Text.Substring(Len(infinitif.Text) - 1, 1)
        If derniereL = "#" Then
            infinitif.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 1)
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = ""
        Else
            radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
            participe.Text = radical.Text + "é"
        End If
        premiereL = infinitif.Text.Substring(0, 1)


    End Sub
End Class
