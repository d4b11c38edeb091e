''' <summary>
''' Menu form whose click handlers open other forms. Most call Show, which returns at once and
''' leaves this menu usable, while the picture's handler opens its box modally. The first- and
''' second-group buttons assign a verb string to AconjuguerG1 or AconjuguerG2 first, so the value is
''' in place before the matching form opens.
''' </summary>
Public Class Conjugaisons
    Private Sub BoutonChanterPremierCG_Click(sender As Object, e As EventArgs) Handles BoutonChanter.Click
        ' The assignment comes before Show, so the value is already set when PremierGroupeN
        ' appears. Each click overwrites it with the same verb.
        AconjuguerG1 = "chanter"
        PremierGroupeN.Show()
    End Sub

    Private Sub DeuxiemeCG_Click(sender As Object, e As EventArgs) Handles DeuxiemeCG.Click
        ' Same order as the first-group handler: AconjuguerG2 is set before DeuxiemeGroupeN is
        ' shown.
        AconjuguerG2 = "finir"
        DeuxiemeGroupeN.Show()
    End Sub

    Private Sub TroisiemeCG_Click(sender As Object, e As EventArgs) Handles TroisiemeCG.Click
        ' Unlike the two handlers above, nothing is assigned before this form is shown.
        TroisiemeGroupeP.Show()
    End Sub

    Private Sub Etre_Click(sender As Object, e As EventArgs) Handles Etre.Click
        AuxiliaireEtre.Show()
    End Sub

    Private Sub Avoir_Click(sender As Object, e As EventArgs) Handles Avoir.Click
        AuxiliaireAvoir.Show()
    End Sub

    Private Sub TroisiemeCP_Click(sender As Object, e As EventArgs)
        TroisiemeGroupeP.Show()
    End Sub

    Private Sub InfoP_Click(sender As Object, e As EventArgs) Handles InfoP.Click
        InfoPremier.Show()
    End Sub

    Private Sub InfoD_Click(sender As Object, e As EventArgs) Handles InfoD.Click
        InfoDeuxieme.Show()
    End Sub

    Private Sub InfoT_Click(sender As Object, e As EventArgs) Handles InfoT.Click
        InfoTroisieme.Show()
    End Sub

    Private Sub AutresVarbes_Click(sender As Object, e As EventArgs) Handles AutresVarbes.Click
        PremierGroupeAutres.Show()
    End Sub

    Private Sub autresVerbes2_Click(sender As Object, e As EventArgs) Handles autresVerbes2.Click
        DeuxiemeGroupeAutres.Show()
    End Sub

    Private Sub AutresVerbes_Click(sender As Object, e As EventArgs) Handles AutresVerbes.Click
        PremierGroupeAutres2.Show()
    End Sub

    Private Sub InfoA_Click(sender As Object, e As EventArgs) Handles InfoA.Click
        InfoAuxiliaire.Show()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' ShowDialog blocks until the box is closed, and this menu cannot be used meanwhile.
        AboutBox1.ShowDialog()
    End Sub
End Class
