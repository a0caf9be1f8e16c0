' Keeps two shared module-level fields and thin System.IO wrappers for the app's base folder,
' checks that a path exists, and a report's bare file name.
#Region "Imports"
Imports System.IO
Imports System.Data.Odbc
Imports CrystalCorral
Imports CrystalDecisions.CrystalReports.Engine
#End Region

Namespace CrystalCorral
Module Module1

#Region "Declarations"
    Public strReportPath As String
    Public booParent As Boolean
#End Region

    Public Function App_Path() As String

        Return System.AppDomain.CurrentDomain.BaseDirectory

    End Function

    Public Function FileExists(ByVal FileFullPath As String) As Boolean
        Dim objFileInfo As New IO.FileInfo(FileFullPath)
        ' Returns False both for a missing file and for a path that names a folder.
        Return objFileInfo.Exists
    End Function

    Public Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim dirInfo As New IO.DirectoryInfo(FolderPath)
        Return dirInfo.Exists
    End Function

    Public Function GetReportName(ByVal ReportPath As String) As String
        ' For example, C:\Reports\Sales.rpt gives Sales.
        Return Path.GetFileNameWithoutExtension(ReportPath)
    End Function

End Module

End Namespace
