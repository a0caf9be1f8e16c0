' Stand-in for the report engine's shared types (no registry serves the engine).
Namespace CrystalDecisions.Shared

    Public Enum ReportObjectKind
        TextObject
        SubreportObject
    End Enum

    Public Class ConnectionInfo
        Public Property UserID As String
        Public Property Password As String
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property IntegratedSecurity As Boolean
    End Class

    Public Class TableLogOnInfo
        Public ReadOnly Property ConnectionInfo As New ConnectionInfo
    End Class

End Namespace
