Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports Xunit

' The print window and the windows it opens share the library's module state: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: a folder of their own holding the models database and the report files, and
' a driver that answers the modal print window, and the windows it opens, from a timer.
Friend Module Fenetres

    ' Makes a new folder the current directory, with the table of src/modeles_imp.sql holding the
    ' given models (name, report file, num_mod) and the two stand-in reports, and returns a
    ' classe_ObjImpression connected to it for function 5, as a calling application sets it up.
    Function Preparer(ParamArray modeles As Object()()) As classe_ObjImpression
        Dim dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dossier)
        Directory.SetCurrentDirectory(dossier)
        File.WriteAllText("fiche.rpt", "{patients.id} > 0" & vbLf & "patients" & vbLf & "sejours" & vbLf)
        File.WriteAllText("liste.rpt", vbLf & "patients" & vbLf)
        Using connexion As New SqliteConnection("Data Source=modeles.db")
            connexion.Open()
            Using commande As SqliteCommand = connexion.CreateCommand()
                commande.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "modeles_imp.sql"))
                commande.ExecuteNonQuery()
                commande.CommandText = "INSERT INTO modeles_imp VALUES (@modele, @fichier, @num_mod)"
                For Each modele As Object() In modeles
                    commande.Parameters.Clear()
                    commande.Parameters.AddWithValue("@modele", modele(0))
                    commande.Parameters.AddWithValue("@fichier", modele(1))
                    commande.Parameters.AddWithValue("@num_mod", modele(2))
                    commande.ExecuteNonQuery()
                Next
            End Using
        End Using
        Dim impression As New classe_ObjImpression
        impression.ChaineConnexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=modeles.db"
        impression.IdFonction = 5
        Return impression
    End Function

    ' Calls Imprime() and runs the steps, one per timer tick, each on the topmost visible window;
    ' then closes the windows left open, one per tick. A step's failure is thrown here.
    Sub Piloter(ByVal impression As classe_ObjImpression, ParamArray etapes As Action(Of Form)())
        Dim suivante As Integer = 0
        Dim erreur As ExceptionDispatchInfo = Nothing
        Using minuterie As New Timer With {.Interval = 250}
            AddHandler minuterie.Tick,
                Sub()
                    Dim fenetre As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                    If fenetre Is Nothing Then Return
                    If suivante = etapes.Length OrElse erreur IsNot Nothing Then
                        fenetre.BeginInvoke(New MethodInvoker(AddressOf fenetre.Close))
                        Return
                    End If
                    Dim etape As Action(Of Form) = etapes(suivante)
                    suivante += 1
                    fenetre.BeginInvoke(New MethodInvoker(
                        Sub()
                            Try
                                etape(fenetre)
                            Catch ex As Exception
                                erreur = ExceptionDispatchInfo.Capture(ex)
                            End Try
                        End Sub))
                End Sub
            minuterie.Start()
            impression.Imprime()
        End Using
        If erreur IsNot Nothing Then erreur.Throw()
    End Sub

    Function Controle(Of T As Control)(ByVal fenetre As Form, ByVal nom As String) As T
        Return CType(fenetre.Controls.Find(nom, True).Single(), T)
    End Function

    Function Liste(ByVal fenetre As Form) As String()
        Return Controle(Of ListBox)(fenetre, "LstModeles").Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    Sub Choisir(ByVal fenetre As Form, ByVal index As Integer)
        Controle(Of ListBox)(fenetre, "LstModeles").SelectedIndex = index
    End Sub

    Function Apercu(ByVal fenetre As Form) As String
        Return Controle(Of Control)(fenetre, "crAper").Text
    End Function

    Sub Cliquer(ByVal fenetre As Form, ByVal bouton As String)
        Controle(Of Button)(fenetre, bouton).PerformClick()
    End Sub

    ' The error window (FrmMessageRes) is on top, and its text starts with the expected message.
    Sub ErreurAffichee(ByVal fenetre As Form, ByVal debut As String)
        Assert.Equal("FrmMessageRes", fenetre.Name)
        Assert.StartsWith(debut, Controle(Of TextBox)(fenetre, "TxtMess").Text)
    End Sub

End Module
