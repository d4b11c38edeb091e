''' <summary>
''' Splits an entry that pairs a verb with its conjugation model, stores both parts in the module's
''' shared fields, and opens the form for that model. TrouverVerbe sets Famille and Aconjuguer
''' before it calls Show, so the form that opens finds the infinitive already in place when it reads
''' Aconjuguer. The model name is given a capital first letter so that it can match one of the fixed
''' Case labels.
''' </summary>
Module ModuleTroisiemeGroupe
    'module public pour le troisieme groupe
    Public Famille As String
    ''' <summary>
    ''' Infinitive to conjugate; TroisiemeConnaitre reloads it on activation when it has changed.
    ''' TroisiemePeindre loads it on activation too; there it must end in "ndre".
    ''' </summary>
    Public Aconjuguer As String

    ''' <summary>
    ''' Expects text shaped like "atteindre -&gt; peindre": the infinitive, two characters, "&gt;",
    ''' one character, then the model name. An empty string returns at once and leaves both fields
    ''' unchanged.
    ''' </summary>
    Public Sub TrouverVerbe(verbe As String)
        If verbe = "" Then
            Exit Sub
        End If

        Dim terminaison As String
        Dim finverbe As String
        Dim lettre As String
        Dim J As Integer

        ' The last ">" is the split point. It must sit at index 2 or later and have text after it,
        ' or the Substring calls below throw.
        J = verbe.LastIndexOf(">")
        ' Starts two characters past ">". For "atteindre -> peindre", J is 11, so this reads from
        ' index 13 and gives "peindre".
        terminaison = verbe.Substring(J + 2)
        terminaison = terminaison.Trim(" "c)
        lettre = terminaison.Substring(0, 1)
        ' An initial "é" becomes a plain "E", so "écrire" gives "Ecrire" and matches its Case
        ' label. Any other first letter is only uppercased.
        If lettre = "é" Then
            lettre = "E"
            lettre = lettre & terminaison.Substring(1)
        Else
            lettre = lettre.ToUpper
            lettre = lettre & terminaison.Substring(1)
        End If
        Famille = lettre

        ' Drops the two characters before ">". With J = 11 this keeps indices 0 to 8, which is
        ' "atteindre".
        finverbe = verbe.Substring(0, J - 2)
        finverbe = finverbe.Trim(" "c)
        Aconjuguer = finverbe

        ' A model that matches no label opens no form, but both fields still keep the values just
        ' set.
        Select Case Famille
            Case "Absoudre" : TroisiemeAbsoudre.Show()
            Case "Acquérir" : TroisiemeAcquerir.Show()
            Case "Aller" : TroisiemeAller.Show()
            Case "Assaillir" : TroisiemeAssaillir.Show()
            Case "Asseoir" : TroisiemeAsseoir.Show()
            Case "Battre" : TroisiemeBattre.Show()
            Case "Boire" : TroisiemeBoire.Show()
            Case "Bouillir" : TroisiemeBouillir.Show()
            Case "Conclure" : TroisiemeConclure.Show()
            Case "Conduire" : TroisiemeConduire.Show()
            Case "Connaître" : TroisiemeConnaitre.Show()
            Case "Coudre" : TroisiemeCoudre.Show()
            Case "Courir" : TroisiemeCourir.Show()
            Case "Couvrir" : TroisiemeCouvrir.Show()
            Case "Craindre" : TroisiemeCraindre.Show()
            Case "Croire" : TroisiemeCroire.Show()
            Case "Croître" : TroisiemeCroitre.Show()
            Case "Cueillir" : TroisiemeCueillir.Show()
            Case "Devoir" : TroisiemeDevoir.Show()
            Case "Dire" : TroisiemeDire.Show()
            Case "Dormir" : TroisiemeDormir.Show()
            Case "Ecrire" : TroisiemeEcrire.Show()
            Case "Faire" : TroisiemeFaire.Show()
            Case "Frire" : TroisiemeFrire.Show()
            Case "Fuir" : TroisiemeFuir.Show()
            Case "Joindre" : TroisiemeJoindre.Show()
            Case "Lire" : TroisiemeLire.Show()
            Case "Luire" : TroisiemeLuire.Show()
            Case "Mettre" : TroisiemeMettre.Show()
            Case "Moudre" : TroisiemeMoudre.Show()
            Case "Mourir" : TroisiemeMourir.Show()
            Case "Mouvoir" : TroisiemeMouvoir.Show()
            Case "Naître" : TroisiemeNaitre.Show()
            Case "Peindre" : TroisiemePeindre.Show()
            Case "Plaire" : TroisiemePlaire.Show()
            Case "Pouvoir" : TroisiemePouvoir.Show()
            Case "Prendre" : TroisiemePrendre.Show()
            Case "Recevoir" : TroisiemeRecevoir.Show()
            Case "Rendre" : TroisiemeRendre.Show()
            Case "Rire" : TroisiemeRire.Show()
            Case "Rompre" : TroisiemeRompre.Show()
            Case "Savoir" : TroisiemeSavoir.Show()
            Case "Sentir" : TroisiemeSentir.Show()
            Case "Servir" : TroisiemeServir.Show()
            Case "Suivre" : TroisiemeSuivre.Show()
            Case "Traire" : TroisiemeTraire.Show()
            Case "Vaincre" : TroisiemeVaincre.Show()
            Case "Valoir" : TroisiemeValoir.Show()
            Case "Venir" : TroisiemeVenir.Show()
            Case "Vivre" : TroisiemeVivre.Show()
            Case "Voir" : TroisiemeVoir.Show()
            Case "Vouloir" : TroisiemeVouloir.Show()

        End Select
    End Sub

End Module
