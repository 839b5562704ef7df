' Stand-in for Crystal Reports' shared types (CrystalDecisions.Shared): the logon and export
' settings that PelleLin fills in, as plain data.
Namespace CrystalDecisions.Shared

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
        Public Property IntegratedSecurity As Boolean
        Public Property Type As ConnectionInfoType
        Public Property AllowCustomConnection As Boolean
    End Class

    Public Enum ConnectionInfoType
        CRQE
    End Enum

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property DestinationOptions As Object
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportFormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    ''' <summary>
    ''' This stub's class is empty; the library's class carries page-range settings.
    ''' </summary>
    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExcelFormatOptions
    End Class

    Public Enum ExportDestinationType
        DiskFile
    End Enum

    ''' <summary>
    ''' The library's ExportFormatType offers more formats than these four.
    ''' </summary>
    Public Enum ExportFormatType
        PortableDocFormat
        WordForWindows
        Excel
        RichText
    End Enum

End Namespace
