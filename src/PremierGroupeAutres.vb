''' <summary>
''' Shows one button per model verb of the first group. Each handler stores that verb in lower case
''' in the shared AconjuguerG1 field and opens its conjugation form, with the same verb-to-form
''' pairing that TrouverVerbeG1 uses for families. FamilleG1 is never set here, so it keeps whatever
''' value it last had.
''' </summary>
Public Class PremierGroupeAutres
    Private Sub verbeGer_Click(sender As Object, e As EventArgs) Handles verbeGer.Click
        ' The verb is stored before Show, so the value is in place when the form opens.
        AconjuguerG1 = "manger"
        PremierGroupeGer.Show()
    End Sub

    Private Sub verbeCer_Click(sender As Object, e As EventArgs) Handles verbeCer.Click
        AconjuguerG1 = "avancer"
        PremierGroupeCer.Show()
    End Sub

    Private Sub verbeYer_Click(sender As Object, e As EventArgs) Handles verbeYer.Click
        AconjuguerG1 = "nettoyer"
        PremierGroupeYer.Show()
    End Sub

    Private Sub verbeEler_Click(sender As Object, e As EventArgs) Handles verbeEler.Click
        AconjuguerG1 = "appeler"
        PremierGroupeEler.Show()
    End Sub

    Private Sub verbeEter_Click(sender As Object, e As EventArgs) Handles verbeEter.Click
        AconjuguerG1 = "jeter"
        PremierGroupeEter.Show()
    End Sub
    ''' <summary>
    ''' Geler and acheter open the exception forms rather than PremierGroupeEler or
    ''' PremierGroupeEter.
    ''' </summary>
    Private Sub ElerEx_Click(sender As Object, e As EventArgs) Handles ElerEx.Click
        AconjuguerG1 = "geler"
        PremierGroupeElerExceptions.Show()
    End Sub
    Private Sub EtEx_Click(sender As Object, e As EventArgs) Handles EtEx.Click
        AconjuguerG1 = "acheter"
        PremierGroupeETerExceptions.Show()
    End Sub
    Private Sub verbesEer_Click(sender As Object, e As EventArgs) Handles verbesEer.Click
        AconjuguerG1 = "lever"
        PremierGroupeEer.Show()
    End Sub

    Private Sub verbesEEer_Click(sender As Object, e As EventArgs) Handles verbesEEer.Click
        AconjuguerG1 = "céder"
        PremierGroupeEEer.Show()
    End Sub

End Class
