Imports System.Reflection

''' <summary>The report list (frmMain) driven as the program joins it, through its default instance.</summary>
Public Class ReportListTests
    Implements IDisposable

    Private ReadOnly listFile As String = App_Path() & "MainList.xml"
    Private ReadOnly reports As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly sample As String() = {"/Sales|||1|1", "/Sales/Orders|/reports/Orders.rpt|SALESDB|-1|-1", "/Stock|/reports/Stock.rpt||-1|-1"}
    Private form As frmMain

    Public Sub New()
        File.Delete(listFile)
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        File.Delete(listFile)
        Directory.Delete(reports, True)
    End Sub

    ''' <summary>
    ''' Starts frmMain as My.MyApplication does; with no list the Getting Started message is answered.
    ''' Its file dialogs start in the reports' folder.
    ''' </summary>
    Private Sub Start()
        If Not File.Exists(listFile) Then Answer("OK")
        form = My.MyProject.Forms.frmMain
        form.Show()
        form.OpenFileDialog1.InitialDirectory = reports
        form.SaveFileDialog1.InitialDirectory = reports
    End Sub

    ''' <summary>A folder holding a report, and a report at the root (the sample).</summary>
    Private Sub AddSampleNodes()
        Dim folder = form.TreeView1.Nodes.Add("", "Sales", 1, 1)
        Dim report = folder.Nodes.Add("Orders")
        report.Tag = "/reports/Orders.rpt"
        report.ToolTipText = "SALESDB"
        form.TreeView1.Nodes.Add("Stock").Tag = "/reports/Stock.rpt"
    End Sub

    ''' <summary>Writes a stand-in report with one table, a text and a subreport with its own table.</summary>
    Private Function WriteReport(ByVal name As String, ByVal server As String, Optional ByVal folder As String = "") As String
        Dim file = Path.Combine(reports, folder, name & ".rpt")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, $"<Report Server=""{server}""><Table Name=""{name}""/><Section><Text>About {name}</Text>" &
                                   $"<Subreport Name=""Lines""><Table Name=""{name}Lines""/></Subreport></Section></Report>")
        Return file
    End Function

    ''' <summary>A report with no data connection, and a file that is not a report; gives the message that names the latter.</summary>
    Private Function WriteOddReports() As String
        File.WriteAllText(Path.Combine(reports, "Notes.rpt"), "<Report><Section><Text>Notes</Text></Section></Report>")
        File.WriteAllText(Path.Combine(reports, "Broken.rpt"), "not a report")
        Return "These reports could not be read:" & vbCrLf & Path.Combine(reports, "Broken.rpt")
    End Function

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

    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>Raises a control's event as the user's mouse, keyboard or drag would.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    ''' <summary>A point on the node, or on empty space below the nodes for Nothing.</summary>
    Private Function PointOn(ByVal node As TreeNode) As Drawing.Point
        form.TreeView1.ExpandAll()
        If node Is Nothing Then Return New Drawing.Point(5, form.TreeView1.ClientSize.Height - 5)
        Return node.Bounds.Location + New Drawing.Size(2, 2)
    End Function

    Private Sub MouseDownOn(ByVal node As TreeNode, Optional ByVal button As MouseButtons = MouseButtons.Right)
        Dim point = PointOn(node)
        Raise(form.TreeView1, "OnMouseDown", New MouseEventArgs(button, 1, point.X, point.Y, 0))
    End Sub

    Private Sub PressKey(ByVal key As Keys)
        Raise(form.TreeView1, "OnKeyDown", New KeyEventArgs(key))
    End Sub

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
        form.Close()
        ' A list that cannot be read is told of, and not saved over.
        File.WriteAllText(listFile, "not a list")
        Answer("OK") : Answer("OK")
        Start()
        form.Close()
        Assert.Equal("not a list", File.ReadAllText(listFile))
        Assert.StartsWith("The reports list could not be read", Messages(1))
        ' A list that cannot be written is told of.
        File.Delete(listFile)
        Directory.CreateDirectory(listFile)
        Start()
        Answer("OK")
        form.Close()
        Directory.Delete(listFile)
        Assert.StartsWith("The reports list could not be saved", Messages.Last())
    End Sub

    <Fact>
    Public Sub SaveAndLoadReportsListRoundTrip()
        Dim saved = Path.Combine(reports, "saved-list.xml")
        Start()
        AddSampleNodes()
        Answer("Save", "saved-list.xml")
        form.BackupReportsListToolStripMenuItem.PerformClick()
        form.TreeView1.Nodes.Clear()
        Answer("Open", "saved-list.xml")
        form.RestoreReportsListToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
    End Sub

    <Fact>
    Public Sub LoadingAFileThatIsNotAListLeavesTheTree()
        Dim other = WriteReport("Orders", "SALESDB")
        Start()
        AddSampleNodes()
        Answer("Open", "Orders.rpt") : Answer("OK")
        form.RestoreReportsListToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
        Assert.StartsWith("The reports list could not be loaded", Messages.Last())
    End Sub

    <Fact>
    Public Sub AddNewFolderGoesUnderSelectedFolderOrRoot()
        Start()
        MouseDownOn(Nothing)
        Answer("OK", "Sales")
        form.AddNewFolderToolStripMenuItem.PerformClick()
        MouseDownOn(form.TreeView1.Nodes(0))
        Answer("OK", "2024")
        form.AddNewFolderToolStripMenuItem.PerformClick()
        Answer("OK", "")
        form.AddNewFolderToolStripMenuItem.PerformClick()
        Assert.Equal({"/Sales|||1|1", "/Sales/2024|||1|1"}, Describe())
    End Sub

    <Fact>
    Public Sub AddSingleReportsKeepsPathAndServerOfEach()
        Dim orders = WriteReport("Orders", "SALESDB")
        Dim stock = WriteReport("Stock", "STOCKDB")
        Dim notRead = WriteOddReports()
        Start()
        MouseDownOn(Nothing)
        Answer("Open", """Orders.rpt"" ""Broken.rpt"" ""Notes.rpt"" ""Stock.rpt""") : Answer("OK")
        form.AddSingleReportToFolderToolStripMenuItem.PerformClick()
        Dim nodes = form.TreeView1.Nodes.Cast(Of TreeNode).ToArray()
        Assert.Equal({orders, Path.Combine(reports, "Notes.rpt"), stock}, nodes.Select(Function(n) n.Tag))
        Assert.Equal({"SALESDB", "", "STOCKDB"}, nodes.Select(Function(n) n.ToolTipText))
        Assert.Equal(notRead, Messages.Last())
        Assert.EndsWith("Stock", nodes(2).Text)
    End Sub

    <Fact>
    Public Sub AddAllReportsInFolderWithAndWithoutSubfoldersOrCancel()
        Dim orders = WriteReport("Orders", "SALESDB")
        Dim stock = WriteReport("Stock", "STOCKDB", "old")
        File.WriteAllText(Path.Combine(reports, "notes.txt"), "not a report")
        Dim notRead = WriteOddReports()
        Start()
        MouseDownOn(Nothing)
        form.FolderBrowserDialog1.SelectedPath = reports
        Answer("OK") : Answer("Cancel")
        form.tsmFindAllReports.PerformClick()
        Assert.Empty(form.TreeView1.Nodes)
        Answer("OK") : Answer("No") : Answer("OK")
        form.tsmFindAllReports.PerformClick()
        Dim notes = "/Notes|" & Path.Combine(reports, "Notes.rpt") & "||-1|-1"
        Assert.Equal({notes, "/Orders|" & orders & "|SALESDB|-1|-1"}, Describe().OrderBy(Function(n) n))
        Assert.Equal(notRead, Messages.Last())
        form.TreeView1.Nodes.Clear()
        Answer("OK") : Answer("Yes") : Answer("OK")
        form.tsmFindAllReports.PerformClick()
        Assert.Equal({notes, "/Orders|" & orders & "|SALESDB|-1|-1", "/Stock|" & stock & "|STOCKDB|-1|-1"}, Describe().OrderBy(Function(n) n))
        Assert.Contains(stock, File.ReadAllText(listFile))
    End Sub

    <Fact>
    Public Sub ChangeReportSourceKeepsTheSourceUntilADsnIsPicked()
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources")
            key.SetValue("WAREHOUSE", "SQL Server")
            key.SetValue("ARCHIVE", "SQL Server")
        End Using
        Start()
        AddSampleNodes()
        Dim orders = form.TreeView1.Nodes(0).Nodes(0)
        MouseDownOn(orders)
        form.ChangeReportSourceToolStripMenuItem.PerformClick()
        Using dialog = My.MyProject.Forms.frmReportSource
            Assert.Equal({"ARCHIVE", "WAREHOUSE"}, dialog.cbDSN.Items.Cast(Of String))
            Assert.Equal("SALESDB", dialog.cbDSN.Text)
            Assert.Equal("SALESDB", orders.ToolTipText)
            dialog.cbDSN.SelectedItem = "ARCHIVE"
            Assert.Equal("ARCHIVE", orders.ToolTipText)
            Assert.Equal("ARCHIVE:/reports/Orders.rpt", form.ToolStripStatusLabel3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SortOrdersEveryLevelByText()
        Start()
        AddSampleNodes()
        form.TreeView1.Nodes(0).Nodes.Add("Returns")
        form.TreeView1.Nodes(0).Nodes.Add("Archive")
        form.TreeView1.Nodes.Add("Budget")
        form.SortListToolStripMenuItem.PerformClick()
        Assert.Equal({"Budget", "Sales", "Stock"}, Texts(form.TreeView1.Nodes))
        Assert.Equal({"Archive", "Orders", "Returns"}, Texts(form.TreeView1.Nodes(1).Nodes))
    End Sub

    <Fact>
    Public Sub RemoveFolderAsksFirst()
        Start()
        AddSampleNodes()
        MouseDownOn(form.TreeView1.Nodes(0))
        Answer("No")
        form.RemoveFolderToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
        Answer("Yes")
        form.RemoveFolderToolStripMenuItem.PerformClick()
        Assert.Equal({sample(2)}, Describe())
    End Sub

    <Fact>
    Public Sub RemoveSelectedReportSavesTheListAtOnce()
        Start()
        AddSampleNodes()
        MouseDownOn(form.TreeView1.Nodes(1))
        form.RemoveSelectedReportToolStripMenuItem.PerformClick()
        Assert.Equal(sample.Take(2), Describe())
        Dim saved = File.ReadAllText(listFile)
        Assert.Contains("Orders.rpt", saved)
        Assert.DoesNotContain("Stock.rpt", saved)
    End Sub

    <Fact>
    Public Sub RemoveAllReportsAndFoldersAsksFirst()
        Start()
        AddSampleNodes()
        Answer("No")
        form.ClearListToolStripMenuItem.PerformClick()
        Assert.Equal(sample, Describe())
        Answer("Yes")
        form.ClearListToolStripMenuItem.PerformClick()
        Assert.Empty(form.TreeView1.Nodes)
    End Sub

    ''' <summary>A folder, and a report whose node names another server than the report file; the report is selected.</summary>
    Private Function AddReportToView() As TreeNode
        form.TreeView1.Nodes.Add("", "Sales", 1, 1)
        Dim report = form.TreeView1.Nodes.Add("Orders")
        report.Tag = WriteReport("Orders", "OWNSERVER")
        report.ToolTipText = "NODESERVER"
        MouseDownOn(report)
        Return report
    End Function

    <Fact>
    Public Sub ViewReportOpensATabLoggedOnToTheNodesServer()
        Start()
        AddReportToView()
        Raise(form.TreeView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Dim tab = Assert.Single(form.TabControl1.TabPages.Cast(Of TabPage))
        Assert.Equal("Orders", tab.Text)
        Dim viewer = Assert.Single(tab.Controls.Cast(Of Control))
        Assert.Equal("Orders @ NODESERVER|About Orders|OrdersLines @ NODESERVER|", viewer.Text.Replace(Environment.NewLine, "|"))
        PressKey(Keys.Enter)
        Assert.Equal(2, form.TabControl1.TabCount)
        MouseDownOn(form.TreeView1.Nodes(0))
        Raise(form.TreeView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal(2, form.TabControl1.TabCount)
    End Sub

    <Fact>
    Public Sub DroppingAReportOnTheViewerOpensTheSelectedReport()
        Start()
        AddReportToView()
        PressKey(Keys.Enter)
        Dim stock = form.TreeView1.Nodes.Add("Stock")
        stock.Tag = WriteReport("Stock", "STOCKDB")
        MouseDownOn(stock)
        Dim viewer = form.TabControl1.TabPages(0).Controls(0)
        Assert.True(viewer.AllowDrop)
        Dim drop As New DragEventArgs(New DataObject(stock), 0, 0, 0, DragDropEffects.Move, DragDropEffects.None)
        Raise(viewer, "OnDragEnter", drop)
        Assert.Equal(DragDropEffects.Move, drop.Effect)
        Raise(viewer, "OnDragDrop", drop)
        Assert.Equal({"Orders", "Stock"}, form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
    End Sub

    <Fact>
    Public Sub CloseTabClosesThatTab()
        Start()
        AddReportToView()
        PressKey(Keys.Enter)
        PressKey(Keys.Enter)
        Dim viewer = CType(form.TabControl1.SelectedTab.Controls(0), CrystalReportViewer)
        Dim report = CType(viewer.ReportSource, ReportDocument)
        Dim reportDisposed = False
        AddHandler report.Disposed, Sub() reportDisposed = True
        form.CloseTab.PerformClick()
        Assert.Equal(1, form.TabControl1.TabCount)
        Assert.True(viewer.IsDisposed AndAlso reportDisposed)
        Assert.True(form.TabControl1.SelectedIndex < form.TabControl1.TabCount)
    End Sub

    ''' <summary>
    ''' Drags a node over the target (Nothing: empty space) and drops it where the tree allows.
    ''' Pressed: the drag starts with a left press on the node, and the mouse moves off it before the drop.
    ''' </summary>
    Private Function DragOnto(ByVal dragged As TreeNode, ByVal target As TreeNode, Optional ByVal pressed As Boolean = False) As DragEventArgs
        Dim client = PointOn(target)
        Dim point = form.TreeView1.PointToScreen(client)
        Dim drag As New DragEventArgs(New DataObject(dragged), 0, point.X, point.Y, DragDropEffects.Move, DragDropEffects.None)
        If pressed Then MouseDownOn(dragged, MouseButtons.Left)
        Raise(form.TreeView1, "OnDragOver", drag)
        If pressed Then Raise(form.TreeView1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, client.X, client.Y, 0))
        If drag.Effect = DragDropEffects.Move Then Raise(form.TreeView1, "OnDragDrop", drag)
        Return drag
    End Function

    <Fact>
    Public Sub DragAndDropMovesNodesButNotIntoTheirOwnChild()
        Start()
        AddSampleNodes()
        Dim sales = form.TreeView1.Nodes(0)
        Dim orders = sales.Nodes(0)
        DragOnto(form.TreeView1.Nodes(1), sales)
        Assert.Equal({"Orders", "Stock"}, Texts(sales.Nodes))
        Assert.Equal(DragDropEffects.None, DragOnto(sales, orders).Effect)
        Assert.Same(sales, orders.Parent)
        DragOnto(orders, Nothing)
        Assert.Equal({"Sales", "Orders"}, Texts(form.TreeView1.Nodes))
        ' A user's drag begins with a left press on a node that need not be selected.
        DragOnto(sales.Nodes(0), Nothing, True)
        Assert.Equal({"Sales", "Orders", "Stock"}, Texts(form.TreeView1.Nodes))
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheSelectedNodeUntilClose()
        Start()
        AddSampleNodes()
        MouseDownOn(form.TreeView1.Nodes(1))
        PressKey(Keys.Delete)
        Assert.Equal(sample.Take(2), Describe())
        Assert.False(File.Exists(listFile))
    End Sub

    <Fact>
    Public Sub SelectingANodeShowsItsSourcesInTheStatusBar()
        Start()
        AddSampleNodes()
        form.TreeView1.SelectedNode = form.TreeView1.Nodes(0).Nodes(0)
        Assert.Equal("Data Source:  SALESDB       Report Source:  /reports/Orders.rpt", form.ToolStripStatusLabel3.Text)
    End Sub

    <Fact>
    Public Sub ContextMenuFitsFolderReportOrEmptySpace()
        Start()
        AddSampleNodes()
        Dim items = {form.AddNewFolderToolStripMenuItem, form.ChangeReportSourceToolStripMenuItem,
                     form.RemoveFolderToolStripMenuItem, form.RemoveSelectedReportToolStripMenuItem}
        MouseDownOn(form.TreeView1.Nodes(0))
        Assert.Equal({True, False, True, False}, items.Select(Function(i) i.Enabled))
        Assert.False(booParent)
        MouseDownOn(form.TreeView1.Nodes(1))
        Assert.Equal({False, True, False, True}, items.Select(Function(i) i.Enabled))
        MouseDownOn(Nothing)
        Assert.Equal({True, False, True, False}, items.Select(Function(i) i.Enabled))
        Assert.True(booParent)
    End Sub
End Class
