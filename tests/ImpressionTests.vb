Imports System.Windows.Forms
Imports Xunit

Public Class ImpressionTests

    <Fact>
    Sub Imprime_OuvreLaFenetreDansLaLangueEtSousLeTitreDonnes()
        ' No model is needed for the window's labels. With no Titre and Langue 0, the French
        ' default title is shown.
        Dim impression As classe_ObjImpression = Preparer()
        impression.Langue = 0
        Piloter(impression,
                Sub(f)
                    Assert.Equal("Impression rapport", f.Text)
                    Assert.Equal("Détail par personne", Controle(Of RadioButton)(f, "RdbType0").Text)
                    Assert.Equal("Liste de personnes", Controle(Of RadioButton)(f, "RdbType1").Text)
                    Assert.Equal("Choisissez un modèle d'impression à l'écran ou à l'adresse :", Controle(Of Label)(f, "LblChamps0").Text)
                End Sub)

        ' The same object is shown again: Langue 1 switches the labels to English, and a given
        ' Titre replaces the default title.
        impression.Langue = 1
        impression.Titre = "Dossier 12"
        Piloter(impression,
                Sub(f)
                    Assert.Equal("Dossier 12", f.Text)
                    Assert.Equal("Detail by person", Controle(Of RadioButton)(f, "RdbType0").Text)
                    Assert.Equal("List of persons", Controle(Of RadioButton)(f, "RdbType1").Text)
                End Sub)
    End Sub

End Class
