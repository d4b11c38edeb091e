''' <summary>
''' Checks rules shared by the groups. A verb marked "*" loses the mark in infinitif and is
''' conjugated with être, with an agreeing participle. For tomber, sortir and venir, entries 0, 3, 4
''' and 7 of a compound tense give je, elle, nous and elles, e.g. "elle est tombée" and "elles
''' étaient sorties". An empty string given to TrouverVerbeG1, TrouverVerbeG2 or TrouverVerbe opens
''' no window. It also keeps the family and verb set by the previous call, such as "Manger" and
''' "manger". TrouverVerbeG2("finir") takes a bare verb, so FamilleG2 and AconjuguerG2 both read
''' "finir".
''' </summary>
Public Class ReglesTests
    <Fact>
    Public Sub UnVerbeMarqueEtoileSeConjugueAvecEtreEtLeParticipeSAccorde()
        Sur(Sub()
                Dim tomber = Ouvre(Of PremierGroupeN)(Sub() TrouverVerbeG1("tomber* --> chanter"))
                Assert.Equal("tomber", tomber.infinitif.Text)
                Dim lignes = Table(tomber.PasseCompose, tomber.Conjugaison)
                Assert.Equal({"je suis tombé", "elle est tombée", "nous sommes tombés", "elles sont tombées"}, {lignes(0), lignes(3), lignes(4), lignes(7)})
                Dim sortir = Ouvre(Of TroisiemeSentir)(Sub() TrouverVerbe("sortir* --> sentir"))
                lignes = Table(sortir.PlusParfait, sortir.Conjugaison)
                Assert.Equal({"j' étais sorti", "elle était sortie", "nous étions sortis", "elles étaient sorties"}, {lignes(0), lignes(3), lignes(4), lignes(7)})
                Dim venir = Ouvre(Of TroisiemeVenir)(Sub() TrouverVerbe("venir* --> venir"))
                lignes = Table(venir.FuturAnterieur, venir.Conjugaison)
                Assert.Equal({"je serai venu", "elle sera venue", "nous serons venus", "elles seront venues"}, {lignes(0), lignes(3), lignes(4), lignes(7)})
            End Sub)
    End Sub

    <Fact>
    Public Sub UneEntreeVideNeChangeRienEtNOuvreRien()
        Sur(Sub()
                TrouverVerbeG1("manger --> manger")
                TrouverVerbeG2("finir")
                TrouverVerbe("voir --> voir")
                Pomper(Function() False, 300)
                Dim ouvertes = Application.OpenForms.Count
                TrouverVerbeG1("")
                TrouverVerbeG2("")
                TrouverVerbe("")
                Pomper(Function() False, 300)
                Assert.Equal(ouvertes, Application.OpenForms.Count)
                Assert.Equal({"Manger", "manger", "finir", "finir", "Voir", "voir"}, {FamilleG1, AconjuguerG1, FamilleG2, AconjuguerG2, Famille, Aconjuguer})
            End Sub)
    End Sub
End Class
