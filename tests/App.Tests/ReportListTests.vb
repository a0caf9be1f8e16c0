''' <summary>The report list (frmMain) driven as the program joins it, through its default instance.</summary>
Public Class ReportListTests
    Implements IDisposable

    Private ReadOnly listFile As String = App_Path() & "MainList.xml"
    Private form As frmMain

    Public Sub New()
        File.Delete(listFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        File.Delete(listFile)
    End Sub

    ''' <summary>Starts frmMain as My.MyApplication does; with no list the Getting Started message is answered.</summary>
    Private Sub Start()
        If Not File.Exists(listFile) Then Answer("OK")
        form = My.MyProject.Forms.frmMain
        form.Show()
    End Sub

    ''' <summary>A folder holding a report, and a report at the root.</summary>
    Private Sub AddSampleNodes()
        Dim folder = form.TreeView1.Nodes.Add("", "Sales", 1, 1)
        Dim report = folder.Nodes.Add("Orders")
        report.Tag = "/reports/Orders.rpt"
        report.ToolTipText = "SALESDB"
        form.TreeView1.Nodes.Add("Stock").Tag = "/reports/Stock.rpt"
    End Sub

    Private ReadOnly sample As String() = {"/Sales|||1|1", "/Sales/Orders|/reports/Orders.rpt|SALESDB|-1|-1", "/Stock|/reports/Stock.rpt||-1|-1"}

    Private Function Describe() As String()
        Return Flatten(form.TreeView1.Nodes, "").ToArray()
    End Function

    Private Shared Iterator Function Flatten(ByVal nodes As TreeNodeCollection, ByVal parent As String) As IEnumerable(Of String)
        For Each node As TreeNode In nodes
            Dim path = parent & "/" & node.Text
            Yield String.Join("|", path, node.Tag, node.ToolTipText, node.ImageIndex, node.SelectedImageIndex)
            For Each child In Flatten(node.Nodes, path)
                Yield child
            Next
        Next
    End Function

    <Fact>
    Public Sub StartWithoutListShowsEmptyTreeAndGettingStarted()
        Start()
        Assert.Empty(form.TreeView1.Nodes)
        Assert.Equal("Version 1.0.0.0", form.ToolStripStatusLabel2.Text)
        Assert.True(booParent)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Modal)
    End Sub

    <Fact>
    Public Sub CloseSavesListAndNextStartLoadsIt()
        Start()
        AddSampleNodes()
        form.Close()
        Assert.True(File.Exists(listFile))
        Start()
        Assert.Equal(sample, Describe())
    End Sub

    <Fact>
    Public Sub SaveAndLoadReportsListRoundTrip()
        Dim saved = Path.Combine(Path.GetTempPath(), "saved-list.xml")
        File.Delete(saved)
        Start()
        AddSampleNodes()
        Answer("Save", saved)
        form.BackupReportsListToolStripMenuItem.PerformClick()
        form.TreeView1.Nodes.Clear()
        Answer("Open", saved)
        form.RestoreReportsListToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
    End Sub

    <Fact>
    Public Sub LoadingAFileThatIsNotAListLeavesTheTree()
        Dim other = Path.Combine(Path.GetTempPath(), "not-a-list.xml")
        File.WriteAllText(other, "<Report Server=""X""/>")
        Start()
        AddSampleNodes()
        Answer("Open", other)
        form.RestoreReportsListToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
    End Sub
End Class
