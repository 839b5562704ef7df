Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PelleLin.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Icon semblable à (Icône).
        '''</summary>
        Friend ReadOnly Property annuler() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("annuler", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Icon semblable à (Icône).
        '''</summary>
        Friend ReadOnly Property envoimessage() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("envoimessage", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Patienter...
        '''</summary>
        Friend ReadOnly Property str1() As String
            Get
                Return ResourceManager.GetString("str1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Envoi du dossier patient en cours.
        '''</summary>
        Friend ReadOnly Property str10() As String
            Get
                Return ResourceManager.GetString("str10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à IMPRESSION
        '''</summary>
        Friend ReadOnly Property str1001() As String
            Get
                Return ResourceManager.GetString("str1001", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Sélectionner un ou plusieurs fichiers dans le chemin d&apos;accès suivant :.
        '''</summary>
        Friend ReadOnly Property str1002() As String
            Get
                Return ResourceManager.GetString("str1002", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Le ou les fichier(s) seront sauvegardés dans le chemin d&apos;accès suivant :.
        '''</summary>
        Friend ReadOnly Property str1003() As String
            Get
                Return ResourceManager.GetString("str1003", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Voulez-vous poursuivre ?.
        '''</summary>
        Friend ReadOnly Property str1004() As String
            Get
                Return ResourceManager.GetString("str1004", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Le chemin d&apos;accès saisi n&apos;est pas valide.
        '''</summary>
        Friend ReadOnly Property str1005() As String
            Get
                Return ResourceManager.GetString("str1005", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Au moins un fichier ne peut pas être copié dans le chemin d&apos;accès destination.
        '''Voir le détail dans le journal des traces..
        '''</summary>
        Friend ReadOnly Property str1006() As String
            Get
                Return ResourceManager.GetString("str1006", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à L&apos;opération s&apos;est correctement déroulée.
        '''</summary>
        Friend ReadOnly Property str1007() As String
            Get
                Return ResourceManager.GetString("str1007", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Au moins un fichier ne peut pas être supprimé dans le chemin d&apos;accès source.
        '''Voir le détail dans le journal des traces..
        '''</summary>
        Friend ReadOnly Property str1008() As String
            Get
                Return ResourceManager.GetString("str1008", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Aucun fichier trouvé.
        '''</summary>
        Friend ReadOnly Property str1009() As String
            Get
                Return ResourceManager.GetString("str1009", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Envoi du dossier patient.
        '''</summary>
        Friend ReadOnly Property str101() As String
            Get
                Return ResourceManager.GetString("str101", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Voici une requete envoyée depuis votre application pour restitution :
        '''.
        '''</summary>
        Friend ReadOnly Property str1010() As String
            Get
                Return ResourceManager.GetString("str1010", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Voici le dossier patient demandé.
        '''</summary>
        Friend ReadOnly Property str1011() As String
            Get
                Return ResourceManager.GetString("str1011", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Ce courrier est envoyé automatiquement, merci de ne pas y répondre.
        '''</summary>
        Friend ReadOnly Property str1012() As String
            Get
                Return ResourceManager.GetString("str1012", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Le patient n&apos;est pas hospitalisé. L&apos;envoi du dossier patient est impossible..
        '''</summary>
        Friend ReadOnly Property str1013() As String
            Get
                Return ResourceManager.GetString("str1013", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Echec de l&apos;envoi de message..
        '''</summary>
        Friend ReadOnly Property str1014() As String
            Get
                Return ResourceManager.GetString("str1014", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Email.
        '''</summary>
        Friend ReadOnly Property str1015() As String
            Get
                Return ResourceManager.GetString("str1015", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à TELECHARGEMENT DE FICHIER
        '''</summary>
        Friend ReadOnly Property str1016() As String
            Get
                Return ResourceManager.GetString("str1016", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Aucun fichier disponible..
        '''</summary>
        Friend ReadOnly Property str1017() As String
            Get
                Return ResourceManager.GetString("str1017", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Le document demandé contient  
        '''.
        '''</summary>
        Friend ReadOnly Property str11() As String
            Get
                Return ResourceManager.GetString("str11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''N° de dossier : .
        '''</summary>
        Friend ReadOnly Property str12() As String
            Get
                Return ResourceManager.GetString("str12", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Identité de l&apos;attestaire : .
        '''</summary>
        Friend ReadOnly Property str13() As String
            Get
                Return ResourceManager.GetString("str13", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Nom du patient : .
        '''</summary>
        Friend ReadOnly Property str14() As String
            Get
                Return ResourceManager.GetString("str14", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Prénom du patient : 
        '''.
        '''</summary>
        Friend ReadOnly Property str15() As String
            Get
                Return ResourceManager.GetString("str15", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Date de naissance du patient : .
        '''</summary>
        Friend ReadOnly Property str16() As String
            Get
                Return ResourceManager.GetString("str16", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à
        '''Message envoyé par ObjImpression.
        '''</summary>
        Friend ReadOnly Property str17() As String
            Get
                Return ResourceManager.GetString("str17", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Conversion en PDF.
        '''</summary>
        Friend ReadOnly Property str2() As String
            Get
                Return ResourceManager.GetString("str2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ;.
        '''</summary>
        Friend ReadOnly Property str3() As String
            Get
                Return ResourceManager.GetString("str3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ,.
        '''</summary>
        Friend ReadOnly Property str4() As String
            Get
                Return ResourceManager.GetString("str4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Erreur lors de la génération du document. Se reporter aux traces de l&apos;application..
        '''</summary>
        Friend ReadOnly Property str5() As String
            Get
                Return ResourceManager.GetString("str5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Toutes les pages.
        '''</summary>
        Friend ReadOnly Property str6() As String
            Get
                Return ResourceManager.GetString("str6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Exécution du rapport...
        '''</summary>
        Friend ReadOnly Property str7() As String
            Get
                Return ResourceManager.GetString("str7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Exporter.
        '''</summary>
        Friend ReadOnly Property str8() As String
            Get
                Return ResourceManager.GetString("str8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Mise en page du document..
        '''</summary>
        Friend ReadOnly Property str9() As String
            Get
                Return ResourceManager.GetString("str9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Icon semblable à (Icône).
        '''</summary>
        Friend ReadOnly Property valider() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("valider", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
