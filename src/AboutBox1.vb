''' <summary>
''' Fills the about window's caption and labels from the running assembly's metadata when the form
''' loads, and closes the window when OK is clicked.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every text comes from the assembly's properties, through My.Application.Info.
        Me.Text = "À propos de " & My.Application.Info.Title
        Me.LabelNomProduit.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelSociete.Text = My.Application.Info.CompanyName
        Me.TexteDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub BoutonOK_Click(sender As Object, e As EventArgs) Handles BoutonOK.Click
        Me.Close()
    End Sub

End Class
