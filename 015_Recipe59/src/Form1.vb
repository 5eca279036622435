Imports System.IO

Partial Public Class Form1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create a node.
        Dim rootCNode As New TreeNode("c:\")

        ' Add the node to the tree.
        treeFiles.Nodes.Add(rootCNode)

        ' Fill the first level, and expand the first node.
        Fill(rootCNode)
        treeFiles.Nodes(0).Expand()
    End Sub

    Private Sub Fill(ByVal dirNode As TreeNode)
        ' The folder represented by the node.
        Dim dir As New DirectoryInfo(dirNode.FullPath)

        ' An unreadable folder keeps no children.
        Try
            ' Create a node for each subfolder.
            For Each dirItem As DirectoryInfo In dir.GetDirectories()
                ' Store only the name, because FullPath rebuilds the path from the node texts.
                Dim newDirNode As New TreeNode(dirItem.Name)

                ' Add a child node to the node.
                dirNode.Nodes.Add(newDirNode)

                ' Add a placeholder.
                newDirNode.Nodes.Add("*")
            Next
        Catch err As UnauthorizedAccessException
            ' This is thrown if you do not have sufficient permissions
            ' to scan the entire file system.
        End Try
    End Sub

    ''' <summary>
    ''' Each unloaded node holds one "*" child so the expand sign shows; folder names cannot contain
    ''' "*", so each node is filled only once.
    ''' </summary>
    Private Sub treeFiles_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeFiles.BeforeExpand
        ' First make sure this node is populated.
        If e.Node.Nodes(0).Text = "*" Then
            ' Disable redraw (for smooth UI).
            treeFiles.BeginUpdate()

            ' Remove the placeholders.
            e.Node.Nodes.Clear()

            ' Add the real folders.
            Fill(e.Node)

            ' Enable redraw.
            treeFiles.EndUpdate()
        End If
    End Sub

    Private Sub treeFiles_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeFiles.AfterSelect
        ' Create a DirectoryInfo object.
        Dim dir As New DirectoryInfo(e.Node.FullPath)

        ' Cleared before the Try so an unreadable folder shows an empty list, not the previous
        ' folder's files.
        lstFiles.Items.Clear()
        Try
            lstFiles.Items.AddRange(dir.GetFiles())
        Catch err As UnauthorizedAccessException
            ' The folder's files cannot be read with the current permissions.
        End Try
    End Sub
End Class
