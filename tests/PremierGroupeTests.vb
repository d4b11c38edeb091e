''' <summary>
''' Checks the first group's windows. The menu opens PremierGroupeN on "chanter", and
''' PremierGroupeAutres opens one form per spelling family, each on its model verb. Choosing in the
''' -ger form's Verbes list changes the verb, and re-activating the form keeps that choice. Picking
''' "verb --&gt; model" in PremierGroupeAutres2 opens the model's form on that verb; an already open
''' form shows a newer pick once re-activated. TrouverVerbeG1("fabriquer  --&gt; chanter  ") trims
''' both sides and sets FamilleG1 to "Chanter". For "pétuner --&gt; tabac" it sets FamilleG1 and
''' AconjuguerG1 but opens nothing. "je" elides before "é" in four tenses.
''' </summary>
Public Class PremierGroupeTests
    <Fact>
    Public Sub ChanterDuMenu()
        Sur(Sub()
                Dim f = Ouvre(Of PremierGroupeN)(Sub() Menu().BoutonChanter.PerformClick())
                Assert.Equal("chanter", f.infinitif.Text)
                Assert.Equal({"je chante", "tu chantes", "il, elle, on chante", "nous chantons", "vous chantez", "ils, elles chantent"}, Table(f.present, f.Conjugaison))
            End Sub)
    End Sub

    <Fact>
    Public Sub LesVerbesParticuliersOuvrentLeursFamillesEtLaListeVerbesChangeDeVerbe()
        Sur(Sub()
                Dim autres = Ouvre(Of PremierGroupeAutres)(Sub() Menu().AutresVarbes.PerformClick())
                Assert.Equal("avancer", Ouvre(Of PremierGroupeCer)(Sub() autres.verbeCer.PerformClick()).infinitif.Text)
                Assert.Equal("nettoyer", Ouvre(Of PremierGroupeYer)(Sub() autres.verbeYer.PerformClick()).infinitif.Text)
                Assert.Equal("appeler", Ouvre(Of PremierGroupeEler)(Sub() autres.verbeEler.PerformClick()).infinitif.Text)
                Assert.Equal("geler", Ouvre(Of PremierGroupeElerExceptions)(Sub() autres.ElerEx.PerformClick()).infinitif.Text)
                Assert.Equal("jeter", Ouvre(Of PremierGroupeEter)(Sub() autres.verbeEter.PerformClick()).infinitif.Text)
                Assert.Equal("acheter", Ouvre(Of PremierGroupeETerExceptions)(Sub() autres.EtEx.PerformClick()).infinitif.Text)
                Assert.Equal("lever", Ouvre(Of PremierGroupeEer)(Sub() autres.verbesEer.PerformClick()).infinitif.Text)
                Assert.Equal("céder", Ouvre(Of PremierGroupeEEer)(Sub() autres.verbesEEer.PerformClick()).infinitif.Text)
                Dim manger = Ouvre(Of PremierGroupeGer)(Sub() autres.verbeGer.PerformClick())
                Assert.Equal("manger", manger.infinitif.Text)
                Assert.Equal("nous mangeons", Table(manger.present, manger.Conjugaison)(3))
                manger.Verbes.SelectedItem = "nager "
                Assert.Equal("nager", manger.infinitif.Text)
                Assert.Equal("nous nageons", Table(manger.present, manger.Conjugaison)(3))
                Ouvre(Of PremierGroupeAutres)(Sub() autres.Activate())
                Ouvre(Of PremierGroupeGer)(Sub() manger.Activate())
                Assert.Equal("nous nageons", Table(manger.present, manger.Conjugaison)(3))
                manger.Verbes.SelectedIndex = manger.Verbes.Items.Count - 1
                Assert.Equal("nous voyageons", Table(manger.present, manger.Conjugaison)(3))
            End Sub)
    End Sub

    <Fact>
    Public Sub UnVerbeDesAutresVerbesOuvreSaFamille()
        Sur(Sub()
                Dim liste = Ouvre(Of PremierGroupeAutres2)(Sub() Menu().AutresVerbes.PerformClick())
                Dim aboyer = Ouvre(Of PremierGroupeYer)(Sub() liste.ListeVerbesA.SelectedItem = "aboyer --> nettoyer")
                Assert.Equal("aboyer", aboyer.infinitif.Text)
                Assert.Equal("j' aboie", Table(aboyer.present, aboyer.Conjugaison)(0))
                Ouvre(Of PremierGroupeAutres2)(Sub() liste.Activate())
                liste.ListeVerbesR.SelectedItem = "renvoyer --> nettoyer"
                Ouvre(Of PremierGroupeYer)(Sub() aboyer.Activate())
                Assert.Equal("je renverrai", Table(aboyer.futur, aboyer.Conjugaison)(0))
                Ouvre(Of PremierGroupeAutres2)(Sub() liste.Activate())
                Dim tuer = Ouvre(Of PremierGroupeN)(Sub() liste.ListeVerbesTU.SelectedItem = "tuer --> chanter")
                Assert.Equal("je tue", Table(tuer.present, tuer.Conjugaison)(0))
                Dim jeter = Ouvre(Of PremierGroupeEter)(Sub() liste.ListeVerbesJL.SelectedItem = "jeter --> jeter")
                Assert.Equal("je jette", Table(jeter.present, jeter.Conjugaison)(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub JeSElideDevantUneVoyelleMemeAccentuee()
        Sur(Sub()
                Dim f = Ouvre(Of PremierGroupeN)(Sub() TrouverVerbeG1("écouter --> chanter "))
                Assert.Equal("j' écoute", Table(f.present, f.Conjugaison)(0))
                Assert.Equal("j' écoutais", Table(f.imparfait, f.Conjugaison)(0))
                Assert.Equal("j' écouterai", Table(f.futur, f.Conjugaison)(0))
                Assert.Equal("j' écoutai", Table(f.PasseSimple, f.Conjugaison)(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub TrouverVerbeG1LitLaFamilleApresLaDerniereFlecheSansLesEspaces()
        Sur(Sub()
                Dim f = Ouvre(Of PremierGroupeN)(Sub() TrouverVerbeG1("fabriquer  --> chanter  "))
                Assert.Equal("Chanter", FamilleG1)
                Assert.Equal("fabriquer", f.infinitif.Text)
                TrouverVerbeG1("pétuner --> tabac")
                Assert.Equal("Tabac", FamilleG1)
                Assert.Equal("pétuner", AconjuguerG1)
                Pomper(Function() False, 300)
                Assert.Equal(1, Application.OpenForms.Count)
            End Sub)
    End Sub
End Class
