Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class EnvoiTests

    ''' <summary>
    ''' Builds the mail settings. The tests use MethEnvoi 0 with a Serveur for SMTP, 2 for a command
    ''' line and 4 for the outbox, and FormatFichier 0, 1, 2 and 3 for .pdf, .doc, .xls and .rtf
    ''' attachments.
    ''' </summary>
    Private Function Message(ByVal methode As Short, ByVal format As Short) As classe_ObjImpression.Messagerie
        Return New classe_ObjImpression.Messagerie With {
            .MethEnvoi = methode, .FormatFichier = format, .SujetMessage = "Fiche", .EnvoiaMessage = "dr@example.org",
            .ccaMessage = "sec@example.org", .ExpeditMessage = "app@example.org", .CorpsMessage = "Bonjour"}
    End Function

    ' Chooses the first model, opens the message window from the message button, and sends.
    Private ReadOnly Envoyer As Action(Of Form)() = {
        Sub(f)
            Choisir(f, 0)
            Cliquer(f, "CmdMessage")
        End Sub,
        Sub(f) Cliquer(f, "CmdOK")}

    <Fact>
    Sub Envoi_SansMethode_BoutonMasque()
        ' Without a Serveur, MethEnvoi 0 is expected to hide the message button just as -1 does.
        For Each methode As Short In {0, -1}
            Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
            impression.StructMessagerie = Message(methode, 0)
            Piloter(impression, Sub(f) Assert.False(Controle(Of Button)(f, "CmdMessage").Visible))
        Next
    End Sub

    <Fact>
    Sub Envoi_SMTP_LivreLeRapportExporte()
        Using serveur As New ServeurSmtp
            Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
            Dim reglages As classe_ObjImpression.Messagerie = Message(0, 1)
            reglages.Serveur = "127.0.0.1"
            reglages.NumPortSMTP = serveur.Port
            impression.StructMessagerie = reglages
            Piloter(impression, Envoyer)

            Dim recu As String = Assert.Single(serveur.Messages)
            Assert.Contains("Subject: Fiche", recu)
            Assert.Contains("To: dr@example.org", recu)
            Assert.Contains("Cc: sec@example.org", recu)
            ' The attachment is named after the model plus two six-digit groups, and that name
            ' changes each second.
            Assert.Matches("name=""?Fiche patient \d{6} \d{6}\.doc", recu)
            ' The stub's Export writes the format name first. Its first 12 ASCII bytes, a multiple
            ' of 3, encode to 16 base64 characters that appear unchanged at the start of the
            ' attachment's encoding.
            Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("WordForWindo")), recu)
        End Using
    End Sub

    <Fact>
    Sub Envoi_SansDestinataire_FenetreDErreur()
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
        Dim reglages As classe_ObjImpression.Messagerie = Message(0, 0)
        reglages.Serveur = "127.0.0.1"
        ' The Serveur keeps the message button visible, so the failure comes at the send itself,
        ' from the empty recipient.
        reglages.EnvoiaMessage = ""
        impression.StructMessagerie = reglages
        Piloter(impression, Envoyer(0), Envoyer(1), Sub(f) ErreurAffichee(f, "Echec de l'envoi du message : "))
    End Sub

    <Fact>
    Sub Envoi_MAPI_EcritLeMessageDansOutbox()
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
        impression.StructMessagerie = Message(4, 2)
        Piloter(impression, Envoyer)

        Dim texte As String = File.ReadAllText(Directory.GetFiles("outbox").Single())
        Assert.Contains("To: dr@example.org", texte)
        Assert.Contains("Cc: sec@example.org", texte)
        Assert.Contains("Subject: Fiche", texte)
        Assert.Contains("Bonjour", texte)
        ' The attached path joins folder and file with a backslash, which the regex matches
        ' literally.
        Assert.Matches("Attachment: .*\\Fiche patient \d{6} \d{6}\.xls", texte)
    End Sub

    <Fact>
    Sub Envoi_LigneDeCommande_LanceLeProgramme()
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
        ' The script writes the arguments it receives, joined by single spaces, into ligne.txt.
        File.WriteAllText("messagerie.sh", "echo ""$@"" > ligne.txt" & vbLf)
        Dim reglages As classe_ObjImpression.Messagerie = Message(2, 3)
        ' The phrases go before each value. The shell's word splitting drops their spaces, which
        ' is why the expected line starts with -to.
        reglages.PhraseCde = "/bin/sh messagerie.sh"
        reglages.PhraseExpa = " -to "
        reglages.PhraseCC = " -cc "
        reglages.PhraseSujet = " -subject "
        reglages.PhraseCorps = " -body "
        reglages.PhrasePieceJ = " -attach "
        reglages.PhraseFin = " -end"
        impression.StructMessagerie = reglages
        Piloter(impression, Envoyer)

        Dim attente As Stopwatch = Stopwatch.StartNew()
        ' The program runs apart from the test, so ligne.txt is polled for up to 10 seconds until
        ' it ends with a newline, the sign that echo has finished.
        Do Until File.Exists("ligne.txt") AndAlso File.ReadAllText("ligne.txt").EndsWith(vbLf) OrElse attente.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(100)
        Loop
        Assert.Matches("^-to dr@example.org -cc sec@example.org -subject Fiche -body Bonjour -attach .*\\Fiche patient \d{6} \d{6}\.rtf -end$",
                       File.ReadAllText("ligne.txt").TrimEnd())
    End Sub

    <Fact>
    Sub Fermeture_SupprimeLesFichiersExportes()
        Dim impression As classe_ObjImpression = Preparer({"Fiche patient", "fiche.rpt", 5})
        Dim dossier As String = Directory.GetCurrentDirectory()
        impression.StructMessagerie = Message(4, 0)
        Dim exportes As String() = Nothing
        ' The exported file's name changes each second.
        Piloter(impression, Envoyer(0), Envoyer(1), Sub(f) Threading.Thread.Sleep(1000), Envoyer(0), Envoyer(1),
                Sub(f)
                    exportes = Directory.GetFiles(dossier, "*.pdf")
                    ' Leaving the folder before the windows close shows that removing the exported
                    ' files and restoring the current directory do not rely on the directory at
                    ' closing.
                    Directory.SetCurrentDirectory(Path.GetTempPath())
                End Sub)

        ' There is one file per send, since the sleep gives the second file a different name.
        Assert.Equal(2, exportes.Length)
        Assert.Empty(Directory.GetFiles(dossier, "*.pdf"))
        Assert.Equal(dossier, Directory.GetCurrentDirectory())
    End Sub

End Class
