Module ModuleDeuxiemeGroupe
    'MODULE UNIQUEMENT POUR LES VERBES DU SECOND GROUPE
    Public FamilleG2 As String
    Public AconjuguerG2 As String
    Sub TrouverVerbeG2(verbe As String)
        ' In VB, Nothing also equals "" here, so it is skipped too.
        If verbe <> "" Then
            FamilleG2 = "finir"
            ' Only spaces are stripped, not tabs.
            AconjuguerG2 = verbe.Trim(" "c)
            DeuxiemeGroupeN.Show()
        End If

    End Sub
End Module
