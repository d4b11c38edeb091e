''' <summary>
''' Checks the second group. The menu's DeuxiemeCG button opens DeuxiemeGroupeN on "finir", and its
''' present table gives all six persons. Picking "agrandir" or "punir" in DeuxiemeGroupeAutres's
''' lists opens that same form on the chosen verb. Table only collapses runs of spaces, so the
''' elided first person still reads "j' agrandis".
''' </summary>
Public Class DeuxiemeGroupeTests
    <Fact>
    Public Sub FinirDuMenu()
        Sur(Sub()
                Dim f = Ouvre(Of DeuxiemeGroupeN)(Sub() Menu().DeuxiemeCG.PerformClick())
                Assert.Equal("finir", f.infinitif.Text)
                Assert.Equal({"je finis", "tu finis", "il, elle, on finit", "nous finissons", "vous finissez", "ils, elles finissent"}, Table(f.present, f.Conjugaison))
            End Sub)
    End Sub

    <Fact>
    Public Sub UnVerbeDeLaListeOuvreDeuxiemeGroupeN()
        Sur(Sub()
                Dim liste = Ouvre(Of DeuxiemeGroupeAutres)(Sub() Menu().autresVerbes2.PerformClick())
                Dim f = Ouvre(Of DeuxiemeGroupeN)(Sub() liste.ListeVerbesA.SelectedItem = "agrandir")
                Assert.Equal("j' agrandis", Table(f.present, f.Conjugaison)(0))
                f.Close()
                f = Ouvre(Of DeuxiemeGroupeN)(Sub() liste.ListeVerbesP.SelectedItem = "punir")
                Assert.Equal("nous punissons", Table(f.present, f.Conjugaison)(3))
            End Sub)
    End Sub
End Class
