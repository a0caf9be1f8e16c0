' Gathers file paths under a folder into one ArrayList. FindFiles creates the list, and DoSearch
' appends to that same list as it recurses.
Option Explicit On

Namespace My.Computer.FolderSystem
Public Class FolderSearcher

    Public Function FindFiles(ByVal path As String, ByVal recursive As Boolean) As ArrayList
        Dim listFiles As New ArrayList
        DoSearch(path, listFiles, recursive)
        Return listFiles
    End Function


    Private Sub DoSearch(ByVal folderPath As String, ByVal listFiles As ArrayList, ByVal recursive As Boolean)
        ' Errors are not thrown, so an unreadable folder does not abort the whole search.
        On Error Resume Next
        If recursive Then  '// Check the subfolders first
            Dim subDir As String
            ' Because subfolders are searched first, their files come before this folder's own
            ' files in the list.
            For Each subDir In System.IO.Directory.GetDirectories(folderPath)
                DoSearch(subDir, listFiles, recursive)
            Next
        End If

        '// Search the files within the folderPath
        listFiles.AddRange(System.IO.Directory.GetFiles(folderPath))

    End Sub
End Class
End Namespace
