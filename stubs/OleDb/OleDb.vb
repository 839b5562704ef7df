' Stand-in for System.Data.OleDb, which Mono doesn't implement (OleDbConnection.Open throws
' NotImplementedException). Compiled into PelleLin off Windows only, it holds just the members that
' FrmImprimer uses, and hands the SQL on to the SQLite database file that the caller's OLE DB
' connection string names, through Mono.Data.Sqlite: the Provider part is dropped, the rest passed on.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connexion As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim chaine As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            chaine.Remove("Provider")
            Connexion = New SqliteConnection(chaine.ConnectionString)
        End Sub

        Public Sub Open()
            Connexion.Open()
        End Sub

        Public Sub Close()
            Connexion.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connexion.Dispose()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly Adaptateur As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Adaptateur = New SqliteDataAdapter(selectCommandText, selectConnection.Connexion)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Adaptateur.Fill(dataSet)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Adaptateur.Dispose()
        End Sub
    End Class

End Namespace
