' Stand-in for Crystal Reports' viewer control (CrystalDecisions.Windows.Forms): it shows the
' report given as ReportSource as text, and nothing when ReportSource is Nothing. The display
' settings are kept and not used.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.TextBox

        Private source As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowLogo As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType
        Public Property DisplayStatusBar As Boolean
        Public Property AllowedExportFormats As Integer

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                Dim rapport As ReportDocument = TryCast(value, ReportDocument)
                Text = If(rapport Is Nothing, "", rapport.Texte())
            End Set
        End Property
    End Class

    Public Enum ToolPanelViewType
        None
    End Enum

End Namespace
