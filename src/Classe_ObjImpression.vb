' Gathers report printing and mailing settings and then opens the print dialog. Each property
' setter stores its value into a variable such as vgMessage, strChaineConnexion or TypeDeBase, and
' Imprime then shows FrmImprimer. The order of assignments matters: IdFonction clears the message
' fields, so it should be set before StructMessagerie.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class classe_ObjImpression
    'classe permettant l'impression de différent états et rapports
#Region "Déclaration  structures et variables"
    ''' <summary>
    ''' Mail settings grouped by sending method; which groups the StructMessagerie setter copies
    ''' depends on MethEnvoi.
    ''' </summary>
    Public Structure Messagerie
        Dim FormatFichier As Int16          'nombre correspondant au format de serialisation d'crystal
        Dim SujetMessage As String          'sujet du message
        Dim EnvoiaMessage As String         'Le message est envoyé à 
        Dim ccaMessage As String            'copie à
        Dim CorpsMessage As String          'corps du message
        Dim MethEnvoi As Int16              'méthode d'envoie du message
        '------------------------------------------------pour OUTLOOK
        Dim PhraseCde As String
        Dim PhraseExpa As String
        Dim PhraseCC As String
        Dim PhraseSujet As String
        Dim PhraseCorps As String
        Dim PhrasePieceJ As String
        Dim PhraseFin As String
        Dim Separ As String
        '-------------------------------------------------pour SMTP
        Dim Serveur As String
        Dim NumPortSMTP As Int16
        Dim AuthentifSMTP As Int16
        Dim UserSMTP As String
        Dim PasswSMTP As String
        Dim ExpeditMessage As String        'Le message est envoyé de 
    End Structure
#End Region

#Region "Accesseurs"
    ''' <summary>
    ''' Messagerie is a structure, so the getter hands back a copy; changing a field of that copy
    ''' alters nothing stored until the whole structure is assigned back.
    ''' </summary>
    Property StructMessagerie() As Messagerie
        Get
            Return vgMessage
        End Get
        Set(ByVal Value As Messagerie)
            ' The format, subject, recipients, copy, body, sender and method are copied whatever
            ' the method is.
            vgMessage.FormatFichier = Value.FormatFichier
            vgMessage.SujetMessage = Value.SujetMessage
            vgMessage.EnvoiaMessage = Value.EnvoiaMessage
            vgMessage.ccaMessage = Value.ccaMessage
            vgMessage.CorpsMessage = Value.CorpsMessage
            vgMessage.ExpeditMessage = Value.ExpeditMessage
            vgMessage.MethEnvoi = Value.MethEnvoi
            ' Only the group matching MethEnvoi is copied, and the other groups keep their earlier
            ' values; for example, assigning with MethEnvoi = 1 leaves a Serveur stored by an
            ' earlier MethEnvoi = 0 assignment in place.
            Select Case Value.MethEnvoi
                Case 0
                    vgMessage.Serveur = Value.Serveur
                    vgMessage.NumPortSMTP = Value.NumPortSMTP
                    vgMessage.AuthentifSMTP = Value.AuthentifSMTP
                    vgMessage.UserSMTP = Value.UserSMTP
                    vgMessage.PasswSMTP = Value.PasswSMTP
                    vgMessage.ExpeditMessage = Value.ExpeditMessage
                    vgMessage.Separ = Value.Separ
                ' Case 1 copies the same phrases as case 2 except PhraseCde.
                Case 1
                    vgMessage.PhraseExpa = Value.PhraseExpa
                    vgMessage.PhraseCC = Value.PhraseCC
                    vgMessage.PhraseSujet = Value.PhraseSujet
                    vgMessage.PhraseCorps = Value.PhraseCorps
                    vgMessage.PhrasePieceJ = Value.PhrasePieceJ
                    vgMessage.PhraseFin = Value.PhraseFin
                    vgMessage.Separ = Value.Separ
                Case 2
                    vgMessage.PhraseCde = Value.PhraseCde
                    vgMessage.PhraseExpa = Value.PhraseExpa
                    vgMessage.PhraseCC = Value.PhraseCC
                    vgMessage.PhraseSujet = Value.PhraseSujet
                    vgMessage.PhraseCorps = Value.PhraseCorps
                    vgMessage.PhrasePieceJ = Value.PhrasePieceJ
                    vgMessage.PhraseFin = Value.PhraseFin
                    vgMessage.Separ = Value.Separ
                ' Methods 3 and 4, like any value outside 0 to 4, copy nothing beyond the common
                ' fields.
                Case 3
                Case 4
            End Select
        End Set
    End Property

    WriteOnly Property CodeService() As Int16
        Set(ByVal Value As Int16)   'nce de donnée : 1=gestion, 3=Périnatlogie
            TypeDeBase = Value
        End Set
    End Property

    WriteOnly Property Langue() As Int16
        Set(ByVal Value As Int16)
            ' Only 0 gives French; any other value, such as 2 or -1, is stored as 1 (English).
            If Value = 0 Then
                vgLangage = 0   'Langue France
            Else                'Langue Anglais
                vgLangage = 1 'langue angle
            End If
        End Set
    End Property

    WriteOnly Property VoirNomFichier() As Boolean
        Set(ByVal Value As Boolean)
            FichierVisible = Value
        End Set
    End Property

    WriteOnly Property ChaineConnexion() As String
        Set(ByVal Value As String)
            strChaineConnexion = Value
        End Set
    End Property

    WriteOnly Property Password() As String
        Set(ByVal Value As String)
            strMotDePasse = Value
        End Set
    End Property

    WriteOnly Property Utilisateur() As String
        Set(ByVal Value As String)
            strUtilisateur = Value
        End Set
    End Property

    WriteOnly Property BaseDeDonnees() As String
        Set(ByVal Value As String)
            strNomDeBase = Value
        End Set
    End Property

    WriteOnly Property Serveur() As String
        Set(ByVal Value As String)
            StrServeur = Value
        End Set
    End Property

    ''' <summary>
    ''' Selecting a new function empties the subject, recipient, copy and body, so message text
    ''' assigned earlier through StructMessagerie is lost.
    ''' </summary>
    WriteOnly Property IdFonction() As Int16
        Set(ByVal Value As Int16)
            nFonctionImpression = Value
            vgMessage.SujetMessage = ""
            vgMessage.EnvoiaMessage = ""
            vgMessage.ccaMessage = ""
            vgMessage.CorpsMessage = ""
        End Set
    End Property

    WriteOnly Property Titre() As String
        Set(ByVal Value As String)
            CaptionFenetre = Value
        End Set
    End Property

    ''' <summary>
    ''' ParamCourt and ParamLong are the only plain parameter properties here that can also be read
    ''' back.
    ''' </summary>
    Property ParamCourt() As String
        Set(ByVal Value As String)
            StrParamSimpleRapport = Value
        End Set
        Get
            Return StrParamSimpleRapport
        End Get
    End Property

    Property ParamLong() As String
        Set(ByVal Value As String)
            StrParamListeRapport = Value
        End Set
        Get
            Return StrParamListeRapport
        End Get
    End Property
#End Region

#Region "Export d'un rapport"
    ''' <summary>
    ''' ShowDialog blocks until the user closes the form, and the form is disposed only after that,
    ''' so each call shows a new dialog.
    ''' </summary>
    Public Sub Imprime()
        Dim wfrm As New FrmImprimer
        wfrm.ShowDialog()
        wfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Sets defaults: an empty password, user and server, French language, empty report parameters
    ''' and a visible file name. The connection string, database name, function number and window
    ''' title are not set here.
    ''' </summary>
    Public Sub New()
        'initialisation de la classe
        'Par Defaut
        TypeDeBase = 0
        strMotDePasse = ""
        strUtilisateur = ""
        StrServeur = ""
        vgLangage = 0
        StrParamSimpleRapport = ""
        StrParamListeRapport = ""
        FichierVisible = True
    End Sub
#End Region

End Class
