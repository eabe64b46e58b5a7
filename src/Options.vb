''' <summary>
''' Shows the feed store's folders and feeds as a tree and lets the user add or remove them. Load
''' sets the icons and calls UpdateTree, which rebuilds the whole tree from FeedsManager.RootFolder,
''' recursing through GetFolders. Each add or remove action changes the store and then calls
''' UpdateTree again. Image index 0 marks a feed node and 1 a folder node, and SelectedFolder relies
''' on this.
''' </summary>
Public Class Options

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Image order matters: index 0 (rss icon) is used for feed nodes and index 1 for folders.
        Dim imgListMain As New ImageList()
        imgListMain.Images.Add(My.Resources.rssicon)
        imgListMain.Images.Add(My.Resources.folder)
        TreeView1.ImageList = imgListMain

        UpdateTree()
    End Sub
    Private Sub UpdateTree()
        ' The tree is cleared and fully rebuilt, so any previous selection is lost.
        TreeView1.Nodes.Clear()
        For Each feed As Microsoft.Feeds.Interop.IFeed In FeedsManager.RootFolder.Feeds
            ' Root-level feed nodes take the feed name as their key, while nested feeds use their
            ' path.
            TreeView1.Nodes.Add(feed.Name, feed.Name, 0)
        Next

        For Each folder As Microsoft.Feeds.Interop.IFeedFolder In FeedsManager.RootFolder.Subfolders
            TreeView1.Nodes.Add(GetFolders(folder))
        Next
    End Sub
    Function GetFolders(ByVal Folder As Microsoft.Feeds.Interop.IFeedFolder) As TreeNode
        ' Recurses once per subfolder, so node depth follows the store's folder nesting.
        Dim TN As TreeNode = New TreeNode(Folder.Name, 1, 1)
        TN.Name = Folder.Path
        For Each Feed As Microsoft.Feeds.Interop.IFeed In Folder.Feeds
            TN.Nodes.Add(Feed.Path, Feed.Name, 0)
        Next
        For Each Subfolder As Microsoft.Feeds.Interop.IFeedFolder In Folder.Subfolders
            TN.Nodes.Add(GetFolders(Subfolder))
        Next
        Return TN
    End Function
    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        ' The node type is not checked: deletion is tried as a feed first, and if that throws, the
        ' same name is deleted as a folder.
        Try
            FeedsManager.DeleteFeed(TreeView1.SelectedNode.Name)
        Catch
            FeedsManager.DeleteFolder(TreeView1.SelectedNode.Name)
        End Try
        UpdateTree()
    End Sub

    Private Sub AddFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFolderButton.Click
        Dim FolderName As String = InputBox("Please enter folder name")
        ' Cancelling the InputBox also returns an empty string, so it aborts here.
        If FolderName = "" Then Exit Sub

        Dim Folder As Microsoft.Feeds.Interop.IFeedFolder = SelectedFolder()
        Try
            ' Failures are shown in a message box, and the tree is refreshed either way.
            Folder.CreateSubfolder(FolderName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateTree()
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim FeedName As String = InputBox("Please enter Feed Name")
        If FeedName = "" Then Exit Sub
        Dim FeedAddress As String = InputBox("Please enter Feed Address")
        If FeedAddress = "" Then Exit Sub

        Dim Folder As Microsoft.Feeds.Interop.IFeedFolder = SelectedFolder()
        Try
            Folder.CreateFeed(FeedName, FeedAddress)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateTree()
    End Sub

    ' The folder to add to: the selected folder, a selected feed's folder, else the root folder.
    Private Function SelectedFolder() As Microsoft.Feeds.Interop.IFeedFolder
        Dim Selected As TreeNode = TreeView1.SelectedNode
        ' A root-level feed has no parent, so it ends up handled like no selection.
        If Selected IsNot Nothing AndAlso Selected.ImageIndex = 0 Then Selected = Selected.Parent
        Return FeedsManager.GetFolder(If(Selected Is Nothing, "", Selected.Name))
    End Function
End Class
