Imports System.Reflection

''' <summary>
''' Checks how the program starts: the form start-up picks as main form, the four info buttons of
''' the menu, and the about box opened from the menu's picture.
''' </summary>
Public Class DemarrageTests
    <Fact>
    Public Sub LeDemarrageOuvreLeMenuCommeFormePrincipale()
        Sur(Sub()
                ' The generated application object is run as the program itself runs, so MainForm
                ' is what start-up really chose.
                Dim application = Global.ConjugaisonsPrimaire.My.MyProject.Application
                Dim principale As Form = Nothing
                ' Run blocks in its own message loop, so this timer polls every 50 ms until the
                ' menu is active. It then reads the non-public MainForm through reflection and
                ' closes it, which ends the loop and lets the assertion run.
                Dim minuterie As New Timer With {.Interval = 50}
                AddHandler minuterie.Tick, Sub()
                                               If Not TypeOf Form.ActiveForm Is Conjugaisons Then Exit Sub
                                               minuterie.Stop()
                                               principale = application.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(application)
                                               principale.Close()
                                           End Sub
                minuterie.Start()
                ' An empty argument array: start-up gets no command line.
                application.Run({})
                Assert.IsType(Of Conjugaisons)(principale)
            End Sub)
    End Sub

    <Fact>
    Public Sub LesBoutonsQuelsSontIlsOuvrentLesFenetresDesGroupes()
        Sur(Sub()
                Dim menu = Fenetres.Menu()
                ' Each gesture must make a window of the given type active within Ouvre's wait
                ' before its Explication text is checked.
                Assert.Contains("premier groupe", Ouvre(Of InfoPremier)(Sub() menu.InfoP.PerformClick()).Explication.Text)
                Assert.Contains("deuxième groupe", Ouvre(Of InfoDeuxieme)(Sub() menu.InfoD.PerformClick()).Explication.Text)
                Assert.Contains("aller", Ouvre(Of InfoTroisieme)(Sub() menu.InfoT.PerformClick()).Explication.Text)
                Assert.Contains("être et avoir", Ouvre(Of InfoAuxiliaire)(Sub() menu.InfoA.PerformClick()).Explication.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LImageDuMenuOuvreLaBoiteAProposQueOKFerme()
        Sur(Sub()
                Dim menu = Fenetres.Menu()
                Dim produit As String = Nothing, version As String = Nothing
                ' The assertions right after the click expect the labels already read and the box
                ' closed. So this timer, polling every 50 ms for the box to be active, reads the
                ' labels and presses OK while the click is still running.
                Dim minuterie As New Timer With {.Interval = 50}
                AddHandler minuterie.Tick, Sub()
                                               Dim boite = TryCast(Form.ActiveForm, AboutBox1)
                                               If boite Is Nothing Then Exit Sub
                                               minuterie.Stop()
                                               produit = boite.LabelNomProduit.Text
                                               version = boite.LabelVersion.Text
                                               boite.BoutonOK.PerformClick()
                                           End Sub
                minuterie.Start()
                ' PictureBox has no PerformClick, so the protected OnClick is invoked through
                ' reflection to raise its Click event.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu.PictureBox1, {EventArgs.Empty})
                Assert.Equal("ConjugaisonsPrimaire", produit)
                Assert.Equal("Version 1.0.0.0", version)
                ' The program's default instance, reached through My.Forms, must be hidden once OK
                ' has been pressed.
                Assert.False(Formes.AboutBox1.Visible)
            End Sub)
    End Sub
End Class
