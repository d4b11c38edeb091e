Public Class PremierGroupeTests
    <Fact>
    Public Sub ChanterDuMenu()
        Sur(Sub()
                Dim f = Ouvre(Of PremierGroupeN)(Sub() Menu().BoutonChanter.PerformClick())
                Assert.Equal("chanter", f.infinitif.Text)
                Assert.Equal({"je chante", "tu chantes", "il, elle, on chante", "nous chantons", "vous chantez", "ils, elles chantent"}, Table(f.present, f.Conjugaison))
            End Sub)
    End Sub
End Class
