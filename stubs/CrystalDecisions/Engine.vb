' Stand-in for the report engine (no registry serves it). A report file here is a small XML
' document: <Report Server="..."><Table Name="..."/><Section><Text>...</Text>
' <Subreport Name="..."><Table Name="..."/></Subreport></Section></Report>
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property DataSourceConnections As New List(Of ConnectionInfo)
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        ''' <summary>Reads a report file; a file that is not a report throws.</summary>
        Public Sub Load(ByVal filename As String)
            Dim root As XElement = XDocument.Load(filename).Root
            If root.Name <> "Report" Then Throw New FormatException(filename & " is not a report.")
            Read(root, Nothing)
        End Sub

        Private Sub Read(ByVal report As XElement, ByVal parentServer As String)
            Dim server = If(report.@Server, parentServer)
            DataSourceConnections.Clear()
            ' A report with no server, nor a parent report's, has no data connection.
            If server IsNot Nothing Then DataSourceConnections.Add(New ConnectionInfo With {.ServerName = server})
            Database.Tables.Clear()
            For Each table In report.<Table>
                Database.Tables.Add(New Table With {.Name = table.@Name})
            Next
            ReportDefinition.Sections.Clear()
            For Each element In report.<Section>
                Dim section As New Section
                For Each item In element.Elements()
                    If item.Name = "Subreport" Then
                        Dim subreport As New ReportDocument
                        subreport.Read(item, server)
                        section.ReportObjects.Add(New SubreportObject(item.@Name, subreport))
                    Else
                        section.ReportObjects.Add(New ReportObject With {.Kind = ReportObjectKind.TextObject, .Text = item.Value})
                    End If
                Next
                ReportDefinition.Sections.Add(section)
            Next
        End Sub

        ''' <summary>The report as plain text: its texts, and each table with the server it logs on to.</summary>
        Friend Function Render() As String
            Dim text As New StringBuilder
            For Each table In Database.Tables
                Dim server = If(table.LogOnInfo Is Nothing, DataSourceConnections.FirstOrDefault()?.ServerName, table.LogOnInfo.ConnectionInfo.ServerName)
                text.AppendLine(table.Name & " @ " & server)
            Next
            For Each section In ReportDefinition.Sections
                For Each item In section.ReportObjects
                    If TypeOf item Is SubreportObject Then
                        text.Append(DirectCast(item, SubreportObject).Document.Render())
                    Else
                        text.AppendLine(item.Text)
                    End If
                Next
            Next
            Return text.ToString()
        End Function
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class Table
        Public Property Name As String
        Public Property LogOnInfo As TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As New List(Of ReportObject)
    End Class

    Public Class ReportObject
        Public Property Kind As ReportObjectKind
        Friend Text As String
    End Class

    Public Class SubreportObject
        Inherits ReportObject

        Friend ReadOnly Document As ReportDocument

        Friend Sub New(ByVal name As String, ByVal document As ReportDocument)
            Kind = ReportObjectKind.SubreportObject
            SubreportName = name
            Me.Document = document
        End Sub

        Public ReadOnly Property SubreportName As String

        ''' <summary>The same document each time, so logons applied to it are kept.</summary>
        Public Function OpenSubreport(ByVal name As String) As ReportDocument
            Return Document
        End Function
    End Class

End Namespace
