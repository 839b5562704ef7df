Imports System.Windows.Forms
Imports Xunit

Public Class ApercuTests

    <Fact>
    Sub Apercu_AjouteLaFormuleDeLAppelant()
        ' Preparer sets IdFonction to 5, so num_mod 5 marks the detail model and -5 the list model
        ' of that function.
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5}, {"Liste des patients", "liste.rpt", -5})
        impression.ParamCourt = "{patients.id} = 12"
        impression.ParamLong = "{patients.service} = 'A'"
        Piloter(impression,
                Sub(f)
                    Choisir(f, 0)
                    ' fiche.rpt's own formula {patients.id} > 0 is kept, and ParamCourt is joined
                    ' to it with AND when the detail model is chosen.
                    Assert.Contains("Record selection formula: {patients.id} > 0 AND {patients.id} = 12" & Environment.NewLine, Apercu(f))
                    Assert.Equal("fiche.rpt", Controle(Of TextBox)(f, "TextBox1").Text)
                    Assert.True(Controle(Of TextBox)(f, "TextBox1").Visible)
                    Controle(Of RadioButton)(f, "RdbType1").Checked = True
                    Choisir(f, 0)
                    ' liste.rpt's first line is empty, so for the list model ParamLong alone
                    ' becomes the formula, with no AND.
                    Assert.Contains("Record selection formula: {patients.service} = 'A'" & Environment.NewLine, Apercu(f))
                End Sub)
    End Sub

    <Fact>
    Sub Apercu_ConnexionDesTablesSelonCodeService()
        ' The expected logon of each table by CodeService: 1 uses server, database and user; 2
        ' leaves the database out; 3, 4 and 0 put the database name as server and give no user.
        Dim attendu As New Dictionary(Of Short, String) From {
            {1, "server=srv; database=base; user=moi"},
            {2, "server=srv; database=; user=moi"},
            {3, "server=base; database=; user="},
            {4, "server=base; database=; user="},
            {0, "server=base; database=; user="}}
        For Each cas As KeyValuePair(Of Short, String) In attendu
            Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
            impression.CodeService = cas.Key
            impression.Serveur = "srv"
            impression.BaseDeDonnees = "base"
            impression.Utilisateur = "moi"
            impression.Password = "secret"
            Piloter(impression,
                    Sub(f)
                        Choisir(f, 0)
                        ' Both tables of fiche.rpt, patients then sejours, must get the same
                        ' logon.
                        Assert.Contains("Table patients: " & cas.Value & Environment.NewLine & "Table sejours: " & cas.Value, Apercu(f))
                        Assert.DoesNotContain("secret", Apercu(f))
                    End Sub)
        Next
    End Sub

    <Fact>
    Sub Apercu_NomDuFichierMasque()
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
        impression.VoirNomFichier = False
        Piloter(impression, Sub(f) Assert.False(Controle(Of TextBox)(f, "TextBox1").Visible))
    End Sub

    <Fact>
    Sub Apercu_FichierAbsent_FenetreDErreur()
        ' Preparer never writes absent.rpt, so loading it fails and the error window is on top at
        ' the next tick.
        Dim impression As classe_ObjImpression = Preparer({"Absent", "absent.rpt", 5})
        Piloter(impression,
                Sub(f) Choisir(f, 0),
                Sub(f) ErreurAffichee(f, "Impossible de charger le rapport : "))
    End Sub

End Class
