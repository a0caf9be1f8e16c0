' Keeps a tree of Crystal report files, grouped into user-made folders, and opens each chosen
' report in its own viewer tab. Reports come in from a folder scan or a file picker. Each file is
' opened once with a ReportDocument to read the server of its first data connection. The tree is
' read from MainList.xml at load and written back after scans, removals and on closing. A mouse
' press sets the selection and booParent, which decides whether new folders and reports go under
' the selected node or at the root, and enables menu items by node kind; image index 1 marks
' folders. Drag and drop moves nodes within the tree, and ViewReport applies integrated-security
' logon with the node's server before showing the report.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports Microsoft.Win32
Namespace CrystalCorral
''' <summary>
''' Main window. Each report node keeps its file path in Tag and its database server name in
''' ToolTipText; ViewReport and the status bar read both back from the selected node, so anything
''' that adds report nodes must set both (a report with no data connection has an empty server).
''' </summary>
Public Class frmMain


#Region " Private Methods "

    ''' <summary>
    ''' Adds every readable report under strMainPath as a node, under the selected node or at the
    ''' root when booParent is True, then selects the last root node and saves the list. Errors
    ''' outside the per-file handler are swallowed, so the scan simply stops where it failed.
    ''' </summary>
    Private Sub SearchForReports(ByVal strMainPath As String)
        Dim booSearchSubs As Boolean
        Dim rpt As ReportDocument
        Dim i As Integer
        Dim MyFolderSearcher As My.Computer.FolderSystem.FolderSearcher
        Dim strNotRead As String = ""

        Dim arrFilePaths As ArrayList
        Try
            Dim dlg As Object
            ' Yes and No choose the search depth. Cancel, or closing the box, leaves before any
            ' folder is searched and before anything is saved.
            dlg = MsgBox("Include subfolders in search?", MsgBoxStyle.YesNoCancel, "Subfolders")
            If dlg = MsgBoxResult.Yes Then
                booSearchSubs = True
            ElseIf dlg = MsgBoxResult.No Then
                booSearchSubs = False
            Else
                Exit Sub
            End If

            MyFolderSearcher = New My.Computer.FolderSystem.FolderSearcher
            arrFilePaths = MyFolderSearcher.FindFiles(strMainPath, booSearchSubs)

            ' One ReportDocument is reused. It is opened for each file only to read the server
            ' name of its first data connection; a report with none keeps an empty server.
            rpt = New ReportDocument

            For i = 0 To arrFilePaths.Count - 1

                ' Only the last four characters are compared, upper-cased, so "A.rpt" and "B.RPT"
                ' both match while "x.rpt.bak" does not.
                If UCase(Strings.Right(arrFilePaths(i), 4)) = ".RPT" Then
                    Try
                        rpt.Load(arrFilePaths(i))

                        ' Nodes.Add appends, so LastNode is the node just added. Only the root
                        ' branch attaches ContextMenuStrip1 to the new node.
                        If Not booParent Then
                            TreeView1.SelectedNode.Nodes.Add(GetReportName(arrFilePaths(i)))
                            TreeView1.SelectedNode.LastNode.Tag = arrFilePaths(i)
                            ' Only connection 0 is read, so a report with several connections
                            ' shows just its first server.
                            If rpt.DataSourceConnections.Count > 0 Then TreeView1.SelectedNode.LastNode.ToolTipText = rpt.DataSourceConnections(0).ServerName
                        Else
                            TreeView1.Nodes.Add(GetReportName(arrFilePaths(i)))
                            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Tag = arrFilePaths(i)
                            If rpt.DataSourceConnections.Count > 0 Then TreeView1.Nodes(TreeView1.Nodes.Count - 1).ToolTipText = rpt.DataSourceConnections(0).ServerName
                            TreeView1.Nodes(TreeView1.Nodes.Count - 1).ContextMenuStrip = ContextMenuStrip1
                        End If
                    Catch ex As Exception
                        ' A report that cannot be read is left out, and the scan goes on.
                        strNotRead &= vbCrLf & arrFilePaths(i)
                    End Try

                End If

            Next i
            ' The one document held each file in turn and is released once, after the loop.
            rpt.Dispose()
            If strNotRead <> "" Then MsgBox("These reports could not be read:" & strNotRead, MsgBoxStyle.Exclamation, "Reports Not Added")


            ' Nodes(Count - 1) needs at least one root node. With none, the throw lands in the
            ' outer handler and SaveReportsList below is not reached.
            TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.Nodes.Count - 1)

            SaveReportsList()
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>True when the list file could not be read; it is then not saved over until a list is loaded.</summary>
    Private booListNotRead As Boolean
    ''' <summary>
    ''' Writes the whole tree to MainList.xml and is called after scans, single removals and on
    ''' closing. A failure becomes a message rather than an exception, so callers carry on.
    ''' </summary>
    Private Sub SaveReportsList()

        Try
            If booListNotRead Then Exit Sub

            ' The file name is appended directly to App_Path(), the same path ReadReportsList
            ' reads from.
            TreeViewDataAccess.SaveTreeViewData(TreeView1, App_Path() & "MainList.xml")
        Catch ex As Exception
            MsgBox("The reports list could not be saved: " & ex.Message, MsgBoxStyle.Exclamation, "Reports List")
        End Try
    End Sub
    ''' <summary>
    ''' A missing list file is not an error: the tree stays empty, booListNotRead stays False, and
    ''' the first save creates the file.
    ''' </summary>
    Private Sub ReadReportsList()
        Try

            If FileExists(App_Path() & "MainList.xml") = True Then
                TreeViewDataAccess.LoadTreeViewData(TreeView1, App_Path() & "MainList.xml")
            End If
        Catch ex As Exception
            booListNotRead = True
            MsgBox("The reports list could not be read: " & ex.Message & vbCrLf & "It is not saved over until a reports list is loaded.", MsgBoxStyle.Exclamation, "Reports List")
        End Try
    End Sub
    ''' <summary>
    ''' The wait cursor covers the folder dialog and the whole scan, including its message boxes;
    ''' Default is restored only on the normal path.
    ''' </summary>
    Private Sub tsmFindAllReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFindAllReports.Click

        Try

            Cursor = Cursors.WaitCursor

            FolderBrowserDialog1.Description = "Select folder containing reports."
            If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                SearchForReports(FolderBrowserDialog1.SelectedPath)
            End If
            Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the tree without saving. The empty tree is written at the next save, for example when
    ''' the form closes, unless booListNotRead blocks it.
    ''' </summary>
    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click

        Try
            Dim iRemove As Integer
            iRemove = MsgBox("This will remove all listed reports and folders!  Do you wish to continue?", vbYesNo, "Verify Deletion")
            If iRemove = vbYes Then
                TreeView1.Nodes.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saving here persists changes that did not save on their own, such as clears, drags, sorts,
    ''' new folders and Delete-key removals.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            SaveReportsList()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the version, reads the saved list, and with an empty tree sets booParent so the first
    ''' folders and reports are added at the root, since there is no node to click yet.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try

            ToolStripStatusLabel2.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

            ReadReportsList()

            If TreeView1.Nodes.Count = 0 Then
                booParent = True
                MsgBox("Right click to add reports to the Reports List", , "Getting Started...")

            End If


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Removes the selected node and saves at once. With nothing selected, Remove throws and
    ''' nothing is saved.
    ''' </summary>
    Private Sub RemoveSelectedReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedReportToolStripMenuItem.Click

        Try
            TreeView1.SelectedNode.Remove()

            SaveReportsList()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Delete removes the selected node, together with any children, without confirming and without
    ''' saving. Enter passes the node's Tag to ViewReport, whose own handler absorbs a failed load,
    ''' for example for a folder node.
    ''' </summary>
    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown

        Try

            Select Case e.KeyValue
                Case Keys.Delete
                    TreeView1.SelectedNode.Remove()
                Case Keys.Enter
                    ViewReport(TreeView1.SelectedNode.Tag)
            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' MouseDown has already selected the node under the pointer. A folder node has no Tag, which
    ''' the late-bound comparison treats as equal to "", so only report nodes open.
    ''' </summary>
    Private Sub TreeView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDoubleClick
        Try

            If TreeView1.SelectedNode.Tag <> "" Then
                ViewReport(TreeView1.SelectedNode.Tag)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' InputBox returns "" for Cancel as well as for an empty entry, so both add nothing. The new
    ''' node uses image 1 both normally and when selected. MouseDown relies on that image to tell
    ''' folders from reports. Nothing is saved here.
    ''' </summary>
    Private Sub AddNewFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewFolderToolStripMenuItem.Click

        Try

            Dim strFolderName As String
            strFolderName = InputBox("Enter Folder Name", "Add New Folder")
            If strFolderName <> "" Then
                If Not booParent Then
                    TreeView1.SelectedNode.Nodes.Add("", strFolderName, 1, 1)
                    TreeView1.SelectedNode.LastNode.ContextMenuStrip = ContextMenuStrip1
                Else
                    TreeView1.Nodes.Add("", strFolderName, 1, 1)
                    TreeView1.Nodes(TreeView1.Nodes.Count - 1).ContextMenuStrip = ContextMenuStrip1
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs for any button before the context menu opens and before a double click. Over empty
    ''' space GetNodeAt returns Nothing, reading Tag then throws, and the handler below sets the
    ''' root state. Menu items are found by their Name.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown

        Try
            TreeView1.SelectedNode = TreeView1.GetNodeAt(e.X, e.Y)

            strReportPath = TreeView1.SelectedNode.Tag
            booParent = False

            ' The folder and report sets differ in five items: folders get the two Add items and
            ' Remove Folder, reports get Change Report Source and Remove Selected Report. Find All
            ' Reports stays enabled on a report node, so reports found from there become children
            ' of that report.
            If TreeView1.SelectedNode.ImageIndex = 1 Then
                ContextMenuStrip1.Items.Item("AddNewFolderToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("AddSingleReportToFolderToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("tsmFindAllReports").Enabled = True
                ContextMenuStrip1.Items.Item("ChangeReportSourceToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items.Item("SortListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("RemoveFolderToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("RemoveSelectedReportToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items.Item("ClearListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("BackupReportsListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("RestoreReportsListToolStripMenuItem").Enabled = True


            Else
                ContextMenuStrip1.Items.Item("AddNewFolderToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items.Item("AddSingleReportToFolderToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items.Item("tsmFindAllReports").Enabled = True
                ContextMenuStrip1.Items.Item("ChangeReportSourceToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("SortListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("RemoveFolderToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items.Item("RemoveSelectedReportToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("ClearListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("BackupReportsListToolStripMenuItem").Enabled = True
                ContextMenuStrip1.Items.Item("RestoreReportsListToolStripMenuItem").Enabled = True
            End If

        Catch ex As Exception
            ' Empty space gets the same item states as a folder, and booParent sends later
            ' additions to the root.
            ContextMenuStrip1.Items.Item("AddNewFolderToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("AddSingleReportToFolderToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("tsmFindAllReports").Enabled = True
            ContextMenuStrip1.Items.Item("ChangeReportSourceToolStripMenuItem").Enabled = False
            ContextMenuStrip1.Items.Item("SortListToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("RemoveFolderToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("RemoveSelectedReportToolStripMenuItem").Enabled = False
            ContextMenuStrip1.Items.Item("ClearListToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("BackupReportsListToolStripMenuItem").Enabled = True
            ContextMenuStrip1.Items.Item("RestoreReportsListToolStripMenuItem").Enabled = True
            booParent = True


        End Try
    End Sub
    Private Sub RemoveFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFolderToolStripMenuItem.Click

        Try
            Dim iRemove As Integer
            iRemove = MsgBox("This will remove all listed reports in this folder!  Do you wish to continue?", vbYesNo, "Verify Deletion")
            If iRemove = vbYes Then
                TreeView1.SelectedNode.Remove()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' DoDragDrop returns only when the drag ends. A left drag offers Move and a right drag offers
    ''' Copy.
    ''' </summary>
    Public Sub TreeView1_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag

        Try
            If e.Button = MouseButtons.Left Then
                DoDragDrop(e.Item, DragDropEffects.Move)
            ElseIf e.Button = MouseButtons.Right Then
                DoDragDrop(e.Item, DragDropEffects.Copy)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only data in the TreeNode format, converted if needed, is accepted, so files or text dragged
    ''' in from outside show no drop effect.
    ''' </summary>
    Public Sub TreeView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter

        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Selects the node under the pointer so the user sees the target, and refuses a drop onto the
    ''' dragged node or any of its descendants. For example, dragging folder A over A\B\C walks C,
    ''' B, A, meets A, and sets None, so a node never becomes its own ancestor.
    ''' </summary>
    Public Sub TreeView1_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver

        Dim targetPoint As Point
        Dim selectNode As TreeNode
        Dim dragNode As TreeNode
        Dim targetView As TreeView

        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                targetView = CType(sender, TreeView)
                ' DragEventArgs gives screen coordinates, and GetNodeAt needs client coordinates.
                targetPoint = targetView.PointToClient(New Point(e.X, e.Y))
                selectNode = targetView.GetNodeAt(targetPoint)

                If Not targetView Is selectNode Then
                    ' Mono's TreeView throws on a later mouse move if SelectedNode is Nothing during a drag.
                    If selectNode IsNot Nothing Then targetView.SelectedNode = selectNode
                    dragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                    Do Until selectNode Is Nothing
                        If selectNode Is dragNode Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If
                        selectNode = selectNode.Parent
                    Loop
                End If

                ' Any other position, including empty space, allows the move.
                e.Effect = DragDropEffects.Move
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Moves the dragged node to be the last child of the node under the drop point, or to the end
    ''' of the root list. The move is not saved until the next save.
    ''' </summary>
    Public Sub TreeView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                Dim dragNode As TreeNode, targetNode As TreeNode
                Dim targetView As TreeView
                targetView = CType(sender, TreeView)
                dragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' The target is the node at the drop point. Nothing means the drop was on empty
                ' space, and the node goes to the root.
                targetNode = targetView.GetNodeAt(targetView.PointToClient(New Point(e.X, e.Y)))

                ' A TreeNode can sit in only one collection, so it must leave its old parent
                ' before it is added again.
                dragNode.Remove()
                If targetNode Is Nothing Then
                    targetView.Nodes.Add(dragNode)
                Else
                    targetNode.Nodes.Add(dragNode)
                End If
                ' EnsureVisible expands the new parents so the moved node can be seen and
                ' selected.
                dragNode.EnsureVisible()
                targetView.SelectedNode = dragNode

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A second Load handler. Without AllowDrop the tree's DragEnter, DragOver and DragDrop
    ''' handlers never run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TreeView1.AllowDrop = True
        Catch


        End Try
    End Sub
    ''' <summary>
    ''' Adds each file chosen in the dialog as a report node, placed and menu-wired as in
    ''' SearchForReports. Unreadable files are collected into one message. Unlike the scan, it names
    ''' nodes by its own split and does not save the list.
    ''' </summary>
    Private Sub AddSingleReportToFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSingleReportToFolderToolStripMenuItem.Click


        Try

            Dim intMax As Integer
            Dim i As Integer
            Dim strPathSplit() As String
            Dim strNameSplit() As String
            Dim strPath As String
            Dim strNotRead As String = ""
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
            rpt = New ReportDocument


            OpenFileDialog1.Filter = "Crystal Report|*.rpt"
            ' Cancel leaves with nothing added.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' UBound of FileNames covers one or many picked files, depending on the dialog's
            ' Multiselect setting.
            intMax = UBound(OpenFileDialog1.FileNames)
            For i = 0 To intMax
                strPath = OpenFileDialog1.FileNames(i)
                Try
                    rpt.Load(strPath)

                    strPathSplit = Split(strPath, "\")
                    ' The node name is the file name up to its first dot: "C:\r\Sales.Q1.rpt"
                    ' splits on "\" to "Sales.Q1.rpt" and then on "." to "Sales".
                    strNameSplit = Split(strPathSplit(UBound(strPathSplit)), ".")
                    If Not booParent Then
                        TreeView1.SelectedNode.Nodes.Add(strNameSplit(0))
                        TreeView1.SelectedNode.LastNode.Tag = strPath
                        If rpt.DataSourceConnections.Count > 0 Then TreeView1.SelectedNode.LastNode.ToolTipText = rpt.DataSourceConnections(0).ServerName
                    Else
                        TreeView1.Nodes.Add(strNameSplit(0))
                        TreeView1.Nodes(TreeView1.Nodes.Count - 1).Tag = strPath
                        If rpt.DataSourceConnections.Count > 0 Then TreeView1.Nodes(TreeView1.Nodes.Count - 1).ToolTipText = rpt.DataSourceConnections(0).ServerName
                        TreeView1.Nodes(TreeView1.Nodes.Count - 1).ContextMenuStrip = ContextMenuStrip1
                    End If
                Catch ex As Exception
                    ' A report that cannot be read is left out, and the other files are still added.
                    strNotRead &= vbCrLf & strPath
                End Try
            Next i
            rpt.Dispose()
            If strNotRead <> "" Then MsgBox("These reports could not be read:" & strNotRead, MsgBoxStyle.Exclamation, "Reports Not Added")

            ' As after a scan, the last root node is selected. With no root nodes this throws into
            ' the outer handler after the nodes were already added.
            TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.Nodes.Count - 1)

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Attached to each viewer by ViewReport. It opens whichever node is selected when the drop
    ''' lands, and the tree's DragOver keeps moving the selection to the node under the pointer.
    ''' </summary>
    Private Sub crxViewer_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ViewReport(TreeView1.SelectedNode.Tag)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Accepts any dragged data as a move, so the drop event can fire.
    ''' </summary>
    Private Sub crxViewer_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            e.Effect = DragDropEffects.Move
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the tree to a file the user picks. It ignores booListNotRead, so a backup can be
    ''' taken even while MainList.xml is protected.
    ''' </summary>
    Private Sub BackupReportsListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupReportsListToolStripMenuItem.Click


        Try

            SaveFileDialog1.Title = "Select File Name"
            SaveFileDialog1.Filter = "File List|*.xml"
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then


                TreeViewDataAccess.SaveTreeViewData(TreeView1, SaveFileDialog1.FileName)
            End If
        Catch ex As Exception
            MsgBox("The reports list could not be saved: " & ex.Message, MsgBoxStyle.Exclamation, "Reports List")

        End Try
    End Sub
    ''' <summary>
    ''' Loads a chosen list into the tree. Only a load that returns without throwing clears
    ''' booListNotRead, so later saves write MainList.xml again.
    ''' </summary>
    Private Sub RestoreReportsListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreReportsListToolStripMenuItem.Click

        Try

            OpenFileDialog1.Title = "Select File Name"
            OpenFileDialog1.Filter = "File List|*.xml"
            If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                TreeViewDataAccess.LoadTreeViewData(TreeView1, OpenFileDialog1.FileName)
                booListNotRead = False
            End If
        Catch ex As Exception
            MsgBox("The reports list could not be loaded: " & ex.Message, MsgBoxStyle.Exclamation, "Reports List")

        End Try
    End Sub
    Private Sub SortListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortListToolStripMenuItem.Click
        Try


            ' Reorders the nodes at every level using the tree's sort order. The new order is kept
            ' only when the list is next saved.
            TreeView1.Sort()

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The status bar shows the node's server from ToolTipText and its path from Tag; a folder
    ''' shows both empty. This handler also runs when code sets SelectedNode, for example after
    ''' scans and drops.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try

            ToolStripStatusLabel3.Text = "Data Source:  " & TreeView1.SelectedNode.ToolTipText & "       Report Source:  " & TreeView1.SelectedNode.Tag

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Steps the progress bar and wraps it to 0 at Maximum, so it keeps cycling while Timer1 is
    ''' enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            If ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum Then
                ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.PerformStep()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closes the current tab and releases its report and viewer. With no tabs, SelectedTab is
    ''' Nothing and the swallowed exception leaves everything as it was.
    ''' </summary>
    Private Sub CloseTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTab.Click

        Try
            ' Mono's TabControl fails to remove a page that holds the focus, so the tabs take it first.
            TabControl1.Focus()
            ' The page is captured first, because after Remove, SelectedTab points at another
            ' page.
            Dim tbsp As TabPage = TabControl1.SelectedTab
            TabControl1.TabPages.Remove(TabControl1.SelectedTab)
            ' The tab's viewer and its report are released with it.
            CType(tbsp.Controls(0), CrystalReportViewer).ReportSource.Dispose()
            tbsp.Dispose()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads the report at strReportName, but takes its server and tab title from the selected
    ''' node. Callers pass SelectedNode.Tag, so both refer to the same report. The main report's
    ''' tables and those of each subreport get the same logon, and the report is then shown in a new
    ''' tab that becomes current.
    ''' </summary>
    Private Sub ViewReport(ByVal strReportName As String)
        Dim crTableLogonInfo As New TableLogOnInfo
        Dim rpt As New ReportDocument
        Dim rptMain As New ReportDocument

        Dim sub_rpt As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim crxViewer As New CrystalReportViewer
        Dim i As Integer
        Dim j As Integer
        Dim z As Integer

        Dim tbsp As New TabPage
        Try
            rptMain.Load(strReportName)

            ' Blank user, password and database, with IntegratedSecurity True, mean the connection
            ' uses the Windows account, and only the server comes from the node.
            crTableLogonInfo.ConnectionInfo.UserID = ""
            crTableLogonInfo.ConnectionInfo.Password = ""
            crTableLogonInfo.ConnectionInfo.ServerName = TreeView1.SelectedNode.ToolTipText
            crTableLogonInfo.ConnectionInfo.DatabaseName = ""
            crTableLogonInfo.ConnectionInfo.IntegratedSecurity = True


            For j = 0 To rptMain.Database.Tables.Count - 1
                rptMain.Database.Tables(j).ApplyLogOnInfo(crTableLogonInfo)
            Next

            ' Subreports have their own Database, so each subreport object found in any section is
            ' opened by name, and its tables get the same logon as the main report.
            For i = 0 To rptMain.ReportDefinition.Sections.Count - 1
                For j = 0 To rptMain.ReportDefinition.Sections(i).ReportObjects.Count - 1
                    With rptMain.ReportDefinition.Sections(i)
                        If .ReportObjects(j).Kind = CrystalDecisions.Shared.ReportObjectKind.SubreportObject Then
                            sub_rpt = CType(.ReportObjects(j), CrystalDecisions.CrystalReports.Engine.SubreportObject)
                            rpt = sub_rpt.OpenSubreport(sub_rpt.SubreportName)

                            For z = 0 To rpt.Database.Tables.Count - 1
                                rpt.Database.Tables(z).ApplyLogOnInfo(crTableLogonInfo)

                            Next
                        End If
                    End With
                Next
            Next


            ' Like the server, the tab title is read from the selected node rather than from
            ' strReportName.
            tbsp.Text = GetReportName(TreeView1.SelectedNode.Tag)
            tbsp.ContextMenuStrip = ContextMenuStrip2
            ' With AllowDrop on the page and the viewer, a node dragged from the tree can be
            ' dropped onto an open report.
            tbsp.AllowDrop = True
            TabControl1.TabPages.Add(tbsp)

            crxViewer.Dock = System.Windows.Forms.DockStyle.Fill
            crxViewer.ShowCloseButton = False
            crxViewer.ShowCopyButton = False
            crxViewer.ShowGroupTreeButton = False
            crxViewer.ShowParameterPanelButton = False
            crxViewer.ShowRefreshButton = False
            crxViewer.ToolPanelView = ToolPanelViewType.None
            ' A report node dropped onto the viewer opens the selected report in a new tab.
            crxViewer.AllowDrop = True
            AddHandler crxViewer.DragEnter, AddressOf crxViewer_DragEnter
            AddHandler crxViewer.DragDrop, AddressOf crxViewer_DragDrop
            tbsp.Controls.Add(crxViewer)
            ' The wait cursor, Timer1 and the progress bar are switched on before the report is
            ' bound and off again after it shows, and the handler below resets them when loading
            ' fails.
            Me.Cursor = Cursors.WaitCursor
            Timer1.Enabled = True
            ToolStripProgressBar1.Visible = True
            TabControl1.SelectedTab = tbsp


            ' The viewer keeps the document as its ReportSource, which is how CloseTab finds it
            ' and disposes it later.
            crxViewer.ReportSource = rptMain
            crxViewer.Refresh()
            crxViewer.Show()
            tbsp.Select()
            Me.Cursor = Cursors.Default
            Timer1.Enabled = False
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0


        Catch ex As Exception
            ' A report that fails to load or show leaves no tab, and the wait ends.
            TabControl1.TabPages.Remove(tbsp)
            Me.Cursor = Cursors.Default
            Timer1.Enabled = False
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
        End Try


    End Sub
    Private Sub ChangeReportSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeReportSourceToolStripMenuItem.Click
        ' frmReportSource is used through the default form instance and shown modeless, so this
        ' window stays usable while it is open.
        frmReportSource.Show()
    End Sub
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Process.Start on a web address hands it to the system's default handler.
        System.Diagnostics.Process.Start("https://www.paypal.com/xclick/business=donate@northwind.example")
    End Sub


#End Region


End Class
End Namespace
