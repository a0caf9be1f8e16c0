' Stand-in for the report engine's viewer control (no registry serves it): it shows the report
' as plain text, painted by the control itself.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
    End Enum

    Public Class CrystalReportViewer
        Inherits Control

        Private source As Object

        Public Property ShowCloseButton As Boolean = True
        Public Property ShowCopyButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType

        ''' <summary>A ReportDocument, or the path of a report file that the viewer loads.</summary>
        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                Dim report = TryCast(value, ReportDocument)
                If report Is Nothing Then
                    report = New ReportDocument
                    report.Load(CStr(value))
                End If
                source = value
                Text = report.Render()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
