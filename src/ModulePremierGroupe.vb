''' <summary>
''' Splits a selected entry into a verb to conjugate and a model-verb family, stores both in public
''' module fields that any form can read, then opens the first-group form for that family; both
''' fields are set before Show is called.
''' </summary>
Module ModulePremierGroupe
    Public FamilleG1, AconjuguerG1 As String

    Public Sub TrouverVerbeG1(verbe As String)
        If verbe = "" Then
            Exit Sub
        End If
        Dim id As Integer
        ' The entry should read verb, a two-character separator ending in '>', then the family: in
        ' "lancer -> avancer" the '>' is at index 8, so the family starts at index 10.
        id = verbe.LastIndexOf(">")
        FamilleG1 = verbe.Substring(id + 2)
        FamilleG1 = FamilleG1.Trim(" "c)
        Dim premiereLettre As String
        premiereLettre = FamilleG1.Substring(0, 1)
        ' An initial é becomes a plain capital E; any other first letter is upper-cased, so
        ' "avancer" becomes "Avancer" to match the Case labels.
        If premiereLettre = "é" Then
            premiereLettre = "E"
        Else
            premiereLettre = premiereLettre.ToUpper()
        End If
        FamilleG1 = premiereLettre & FamilleG1.Substring(1)
        ' This drops the two characters before '>', so the same example gives "lancer".
        AconjuguerG1 = verbe.Substring(0, id - 2)
        AconjuguerG1 = AconjuguerG1.Trim(" "c)
        ' A family with no matching Case opens no form, but both fields keep their new values.
        Select Case FamilleG1
            Case "Chanter"
                PremierGroupeN.Show()
            Case "Avancer"
                PremierGroupeCer.Show()
            Case "Appeler"
                PremierGroupeEler.Show()
            Case "Geler"
                PremierGroupeElerExceptions.Show()
            Case "Jeter"
                PremierGroupeEter.Show()
            Case "Acheter"
                PremierGroupeETerExceptions.Show()
            Case "Manger"
                PremierGroupeGer.Show()
            Case "Nettoyer"
                PremierGroupeYer.Show()
            Case "Lever"
                PremierGroupeEer.Show()
            Case "Céder"
                PremierGroupeEEer.Show()
        End Select
    End Sub
End Module
