Imports System.Windows.Forms
Imports Xunit

Public Class ModelesTests

    <Fact>
    Sub Modeles_DeLaFonction_DetailPuisListe()
        ' Only num_mod 5 is a detail model of function 5; 6 belongs to another function, and both
        ' -5 rows are its list models.
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5}, {"Autre fonction", "fiche.rpt", 6},
                                                          {"Liste des patients", "liste.rpt", -5}, {"Liste par service", "liste.rpt", -5})
        Piloter(impression,
                Sub(f)
                    Assert.Equal({"Fiche patient"}, Liste(f))
                    ' A model chosen, then none, as emptying the list on a switch does under Windows.
                    Choisir(f, 0)
                    Choisir(f, -1)
                    Controle(Of RadioButton)(f, "RdbType1").Checked = True
                    Assert.Equal({"Liste des patients", "Liste par service"}, Liste(f))
                End Sub,
                Sub(f) Assert.Equal("FrmImprimer", f.Name))
    End Sub

    <Fact>
    Sub Modeles_GenreSansModele_BoutonDesactive()
        Dim impression As classe_ObjImpression = Preparer({"Liste des patients", "liste.rpt", -5})
        Piloter(impression,
                Sub(f)
                    ' With no detail model the detail button is disabled, yet choosing the list
                    ' type still fills the list.
                    Assert.False(Controle(Of RadioButton)(f, "RdbType0").Enabled)
                    Controle(Of RadioButton)(f, "RdbType1").Checked = True
                    Assert.True(Controle(Of RadioButton)(f, "RdbType1").Enabled)
                    Assert.Equal({"Liste des patients"}, Liste(f))
                End Sub)
    End Sub

End Class
