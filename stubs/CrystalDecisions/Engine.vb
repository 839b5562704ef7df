' Stand-in for Crystal Reports' report engine (CrystalDecisions.CrystalReports.Engine), which no
' registry serves and which doesn't run here. It holds only what PelleLin calls. A stand-in report
' file is plain text: its first line is the report's own record selection formula (empty for none),
' each further line names a table of the report.
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Public Property Name As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ExportOptions As New ExportOptions

        Public Sub Load(ByVal filename As String)
            Dim lignes() As String = File.ReadAllLines(filename)
            Name = Path.GetFileNameWithoutExtension(filename)
            RecordSelectionFormula = If(lignes.Length > 0, lignes(0), "")
            Database.Tables.Clear()
            For Each ligne As String In lignes.Skip(1)
                If ligne.Trim() <> "" Then Database.Tables.Add(New Table(ligne.Trim()))
            Next
        End Sub

        Public Sub Close()
            ' The stand-in keeps no file or connection open.
        End Sub

        ' The report as text, as the viewer shows it and Export writes it; never the password.
        Friend Function Texte() As String
            Dim resultat As New StringBuilder
            resultat.AppendLine("Report: " & Name)
            resultat.AppendLine("Record selection formula: " & RecordSelectionFormula)
            For Each uneTable As Table In Database.Tables
                Dim connexion As ConnectionInfo = uneTable.LogOnInfo.ConnectionInfo
                resultat.AppendLine(String.Format("Table {0}: server={1}; database={2}; user={3}",
                                                  uneTable.Name, connexion.ServerName, connexion.DatabaseName, connexion.UserID))
            Next
            Return resultat.ToString()
        End Function

        Public Sub Export()
            Dim destination As DiskFileDestinationOptions = CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions)
            File.WriteAllText(destination.DiskFileName, ExportOptions.ExportFormatType.ToString() & Environment.NewLine & Texte())
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class Table
        Public ReadOnly Property Name As String
        Public ReadOnly Property LogOnInfo As New TableLogOnInfo

        Friend Sub New(ByVal nom As String)
            Name = nom
        End Sub

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            _LogOnInfo = logOnInfo
        End Sub
    End Class

End Namespace
