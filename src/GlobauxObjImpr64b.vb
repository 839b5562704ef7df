Option Strict Off
Option Explicit On
Imports WinPrintExecImpr
Friend Module GlobauxObjImpr64b


    ''' <summary>
    ''' Strings are grouped by language in blocks of 1000, so an index of 1000 or more reaches the
    ''' next language's strings.
    ''' </summary>
    Function RetourneChaine(ByVal index As Short) As String

        Try
            ' With vgLangage 2 and index 15 the key is "str2015". A missing key returns Nothing;
            ' only an exception yields an empty string.
            RetourneChaine = My.Resources.ResourceManager.GetString("str" & CStr(vgLangage * 1000 + index))
        Catch
            RetourneChaine = ""
        End Try


    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''FONCTION          RetourneChaine                                        '
    '''INPUT             index : entier identifiant la chaine                  '
    '''OUTPUT            aucun                                                 '
    '''RETOUR            chaine de caractere                                   '
    '''DESCRIPTION       retourne la chaine de caractere qui correspond      à  '
    '''                  l'index transmis en appel                             '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public TypeDeBase As Short 'pour savoir si c'est une base oracle ou non
    Public strChaineConnexion As String
    Public nFonctionImpression As Short 'definit si on appel vers fichier ou vers vers imprimante windows ou editeur
    Public vgLangage As Short 'pour la gestion des langues

    Public StrParamSimpleRapport As String, StrParamListeRapport As String
    Public CaptionFenetre As String
    Public strMotDePasse As String, strUtilisateur As String, StrServeur As String, strNomDeBase As String
    Public FichierVisible As Boolean

    Public ValidationEnvoiMessage As Boolean
    Public vgMessage As classe_ObjImpression.Messagerie
    Public vgCourrier As classe_Courrier

End Module
