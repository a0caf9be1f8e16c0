Namespace CrystalCorral
''' <summary>
''' Writes the report tree to an XML file and reads it back: every node with its nesting, Text,
''' Tag (the report path; none for a folder), ToolTipText (the server) and image indexes.
''' </summary>
Public Class TreeViewDataAccess

    Public Shared Sub SaveTreeViewData(ByVal treeView As TreeView, ByVal path As String)
        Dim root As New XElement("ReportsList", From node As TreeNode In treeView.Nodes Select ToElement(node))
        root.Save(path)
    End Sub

    ''' <summary>Replaces the tree's nodes; a file that is not a list throws before the tree is touched.</summary>
    Public Shared Sub LoadTreeViewData(ByVal treeView As TreeView, ByVal path As String)
        Dim root As XElement = XDocument.Load(path).Root
        If root.Name <> "ReportsList" Then Throw New FormatException(path & " is not a reports list.")
        Dim nodes = (From element In root.<Node> Select ToNode(element)).ToArray()
        treeView.Nodes.Clear()
        treeView.Nodes.AddRange(nodes)
    End Sub

    Private Shared Function ToElement(ByVal node As TreeNode) As XElement
        Return <Node Text=<%= node.Text %> Tag=<%= node.Tag %> ToolTipText=<%= node.ToolTipText %>
                   ImageIndex=<%= node.ImageIndex %> SelectedImageIndex=<%= node.SelectedImageIndex %>>
                   <%= From child As TreeNode In node.Nodes Select ToElement(child) %>
               </Node>
    End Function

    Private Shared Function ToNode(ByVal element As XElement) As TreeNode
        Dim node As New TreeNode(element.@Text, CInt(element.@ImageIndex), CInt(element.@SelectedImageIndex),
                                 (From child In element.<Node> Select ToNode(child)).ToArray())
        node.Tag = element.@Tag
        node.ToolTipText = element.@ToolTipText
        Return node
    End Function

End Class
End Namespace
