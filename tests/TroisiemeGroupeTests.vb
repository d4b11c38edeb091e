''' <summary>
''' Checks the third group through TroisiemeGroupeP, whose lists open the form of each verb's model.
''' "abattre --&gt; battre" opens TroisiemeBattre on abattre. Its Verbes list then switches verb,
''' the choice survives re-activation, and a later pick in the list shows up once the form is
''' re-activated. TrouverVerbe trims the model after the arrow. For "ouïr --&gt; ouïr" it sets
''' Famille to "Ouïr" but opens nothing. "renaître#" makes the passé composé, plus-que-parfait,
''' futur antérieur and passé antérieur read "n'existe pas pour ce verbe", even after switching
''' Verbes away and back. AutreC opens TroisiemeAsseoir2 on the same verb.
''' </summary>
Public Class TroisiemeGroupeTests
    <Fact>
    Public Sub UnVerbeDeLaListeOuvreSonModeleEtLaListeVerbesChangeDeVerbe()
        Sur(Sub()
                Dim liste = Ouvre(Of TroisiemeGroupeP)(Sub() Menu().TroisiemeCG.PerformClick())
                Dim battre = Ouvre(Of TroisiemeBattre)(Sub() liste.ListeVerbesA.SelectedItem = "abattre --> battre")
                Assert.Equal({"j' abats", "tu abats", "il, elle, on abat"}, Table(battre.present, battre.Conjugaison).Take(3))
                battre.Verbes.SelectedItem = "combattre"
                Assert.Equal("je combats", Table(battre.present, battre.Conjugaison)(0))
                Ouvre(Of TroisiemeGroupeP)(Sub() liste.Activate())
                Ouvre(Of TroisiemeBattre)(Sub() battre.Activate())
                Assert.Equal("je combats", Table(battre.present, battre.Conjugaison)(0))
                Ouvre(Of TroisiemeGroupeP)(Sub() liste.Activate())
                liste.ListeVerbesD.SelectedItem = "débattre --> battre"
                Ouvre(Of TroisiemeBattre)(Sub() battre.Activate())
                Assert.Equal("je débats", Table(battre.present, battre.Conjugaison)(0))
                Ouvre(Of TroisiemeGroupeP)(Sub() liste.Activate())
                Dim dire = Ouvre(Of TroisiemeDire)(Sub() liste.ListeVerbesIJ.SelectedItem = "interdire --> dire")
                Assert.Equal("vous interdisez", Table(dire.present, dire.Conjugaison)(4))
                Assert.Equal("interdisez", Table(dire.imperatif, dire.Conjugaison)(2))
                Dim croire = Ouvre(Of TroisiemeCroire)(Sub() liste.ListeVerbesC.SelectedItem = "croire --> croire")
                Assert.Equal({"nous crûmes", "vous crûtes"}, Table(croire.PasseSimple, croire.Conjugaison).Skip(3).Take(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub TrouverVerbeLitLeModeleApresLaDerniereFlecheSansLesEspaces()
        Sur(Sub()
                Assert.Equal("appartenir", Ouvre(Of TroisiemeVenir)(Sub() TrouverVerbe("appartenir --> venir ")).infinitif.Text)
                Assert.Equal("secourir", Ouvre(Of TroisiemeCourir)(Sub() TrouverVerbe("secourir -->  courir")).infinitif.Text)
                Dim ouvertes = Application.OpenForms.Count
                TrouverVerbe("ouïr --> ouïr")
                Assert.Equal("Ouïr", Famille)
                Assert.Equal("ouïr", Aconjuguer)
                Pomper(Function() False, 300)
                Assert.Equal(ouvertes, Application.OpenForms.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReparaitreDeLaListeOuvreConnaitre()
        Sur(Sub()
                Dim liste = Ouvre(Of TroisiemeGroupeP)(Sub() Menu().TroisiemeCG.PerformClick())
                Dim f = Ouvre(Of TroisiemeConnaitre)(Sub() liste.ListeVerbesR.SelectedItem = "reparaître --> connaître")
                Assert.Equal("reparaître", f.infinitif.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RenaitreNAPasDeTempsComposesParLesDeuxListes()
        Sur(Sub()
                Dim liste = Ouvre(Of TroisiemeGroupeP)(Sub() Menu().TroisiemeCG.PerformClick())
                Dim f = Ouvre(Of TroisiemeNaitre)(Sub() liste.ListeVerbesR.SelectedItem = "renaître# --> naître ")
                Assert.Equal("renaître", f.infinitif.Text)
                Assert.Equal({"n'existe pas pour ce verbe"}, Table(f.PasseCompose, f.Conjugaison))
                Assert.Equal({"n'existe pas pour ce verbe"}, Table(f.FuturAnterieur, f.Conjugaison))
                f.Verbes.SelectedItem = "naître"
                f.Verbes.SelectedItem = "renaître#"
                Assert.Equal({"n'existe pas pour ce verbe"}, Table(f.PlusParfait, f.Conjugaison))
                Assert.Equal({"n'existe pas pour ce verbe"}, Table(f.PasseAnterieur, f.Conjugaison))
            End Sub)
    End Sub

    <Fact>
    Public Sub AsseoirOuvreLAutreConjugaisonAvecLeMemeVerbe()
        Sur(Sub()
                Dim liste = Ouvre(Of TroisiemeGroupeP)(Sub() Menu().TroisiemeCG.PerformClick())
                Dim asseoir = Ouvre(Of TroisiemeAsseoir)(Sub() liste.ListeVerbesR.SelectedItem = "rasseoir --> asseoir")
                Dim autre = Ouvre(Of TroisiemeAsseoir2)(Sub() asseoir.AutreC.PerformClick())
                Assert.Equal("rasseoir", autre.infinitif.Text)
                Assert.Equal("je rassieds", Table(autre.present, autre.Conjugaison)(0))
            End Sub)
    End Sub
End Class
