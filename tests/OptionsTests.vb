' The Options dialog's jobs, run through the shared FeedsManager on a fresh store on disk:
' a feed "Root feed" in the root, and a folder "News" holding the feed "Tech news" and the
' folder "Tech".
Public Class OptionsTests
    Implements IDisposable

    Private ReadOnly Store As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Dialog As New RSS_Feed_Popper.Options
    Private ReadOnly Replies As New Queue(Of String)
    Private ReadOnly Ticker As New Timer With {.Interval = 50}
    Private Closed As Integer

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Store, "News", "Tech"))
        File.WriteAllText(Path.Combine(Store, "Root feed"), "http://example.org/root")
        File.WriteAllText(Path.Combine(Store, "News", "Tech news"), "http://example.org/tech")
        Environment.SetEnvironmentVariable("FEEDS_STORE", Store)
        Dialog.Show()
        AddHandler Ticker.Tick, AddressOf Reply
        Ticker.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        Dialog.Dispose()
        Directory.Delete(Store, True)
    End Sub

    Private Function Node(ByVal Name As String) As TreeNode
        Return Dialog.TreeView1.Nodes.Find(Name, True).Single()
    End Function

    ' Answers the InputBoxes that the next click opens, in order.
    Private Sub Answer(ByVal ParamArray Answers() As String)
        Array.ForEach(Answers, AddressOf Replies.Enqueue)
    End Sub

    ' Fills an open InputBox with the next answer; closes and counts a message box, or an InputBox
    ' with no answer left.
    Private Sub Reply(ByVal sender As Object, ByVal e As EventArgs)
        Dim Box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Not Box.Modal Then Return
        Dim Input As TextBox = Box.Controls.OfType(Of TextBox)().SingleOrDefault()
        If Input Is Nothing OrElse Replies.Count = 0 Then
            Closed += 1
            Box.Close()
        Else
            Input.Text = Replies.Dequeue()
            CType(Box.AcceptButton, Button).PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub OpeningShowsFoldersAndFeeds()
        Assert.Equal({"Root feed", "News"}, Dialog.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
        Assert.Equal(0, Node("Root feed").ImageIndex)
        Assert.Equal(1, Node("News").ImageIndex)
        Assert.Equal(0, Node("News\Tech news").ImageIndex)
        Assert.Equal(1, Node("News\Tech").ImageIndex)
        Assert.Same(Node("News"), Node("News\Tech").Parent)
    End Sub

    <Fact>
    Public Sub AddFeedStoresItInTheSelectedFolder()
        Dialog.TreeView1.SelectedNode = Node("News")
        Answer("World", "http://example.org/world")
        Dialog.AddButton.PerformClick()
        Assert.Equal("http://example.org/world", File.ReadAllText(Path.Combine(Store, "News", "World")))
        Assert.Equal("World", Node("News\World").Text)

        ' A name already in the folder is refused with a message, and the feed keeps its address.
        Dialog.TreeView1.SelectedNode = Node("News")
        Answer("World", "http://example.org/other")
        Dialog.AddButton.PerformClick()
        Assert.Equal("http://example.org/world", File.ReadAllText(Path.Combine(Store, "News", "World")))
        Assert.Equal(1, Closed)

        ' A selected feed's folder takes it, the root folder with nothing selected, and a
        ' cancelled name or address adds nothing.
        Dialog.TreeView1.SelectedNode = Node("News\Tech news")
        Answer("Local", "http://example.org/local")
        Dialog.AddButton.PerformClick()
        Assert.True(File.Exists(Path.Combine(Store, "News", "Local")))
        Dialog.TreeView1.SelectedNode = Nothing
        Answer("Top", "http://example.org/top")
        Dialog.AddButton.PerformClick()
        Assert.True(File.Exists(Path.Combine(Store, "Top")))
        Answer("")
        Dialog.AddButton.PerformClick()
        Answer("Unsent", "")
        Dialog.AddButton.PerformClick()
        Assert.False(File.Exists(Path.Combine(Store, "Unsent")))
        Assert.Equal(1, Closed)
    End Sub

    <Fact>
    Public Sub AddFolderMakesASubfolder()
        Dialog.TreeView1.SelectedNode = Node("News")
        Answer("Sports")
        Dialog.AddFolderButton.PerformClick()
        Assert.True(Directory.Exists(Path.Combine(Store, "News", "Sports")))
        Assert.Equal(1, Node("News\Sports").ImageIndex)

        Dialog.TreeView1.SelectedNode = Node("Root feed")
        Answer("Local")
        Dialog.AddFolderButton.PerformClick()
        Assert.True(Directory.Exists(Path.Combine(Store, "Local")))
        Dialog.TreeView1.SelectedNode = Nothing
        Answer("")
        Dialog.AddFolderButton.PerformClick()
        Assert.Equal(2, Directory.GetDirectories(Store).Length)
        Assert.Equal(0, Closed)

        ' The name of a feed in the folder is refused with a message.
        Dialog.TreeView1.SelectedNode = Node("News")
        Answer("Tech news")
        Dialog.AddFolderButton.PerformClick()
        Assert.Equal(1, Closed)
    End Sub

    <Fact>
    Public Sub RemoveDeletesAFeedOrAFolderWithItsContent()
        Dialog.TreeView1.SelectedNode = Nothing
        Dialog.RemoveButton.PerformClick()
        Assert.Equal(2, Dialog.TreeView1.Nodes.Count)
        Dialog.TreeView1.SelectedNode = Node("Root feed")
        Dialog.RemoveButton.PerformClick()
        Assert.False(File.Exists(Path.Combine(Store, "Root feed")))
        Dialog.TreeView1.SelectedNode = Node("News")
        Dialog.RemoveButton.PerformClick()
        Assert.False(Directory.Exists(Path.Combine(Store, "News")))
        Assert.Empty(Dialog.TreeView1.Nodes)
    End Sub

    <Fact>
    Public Sub OkAndCancelCloseTheDialog()
        Dialog.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, Dialog.DialogResult)
        Assert.False(Dialog.Visible)
        Dim Other As New RSS_Feed_Popper.Options
        Other.Show()
        Other.Cancel_Button.PerformClick()
        Assert.Equal(DialogResult.Cancel, Other.DialogResult)
        Assert.False(Other.Visible)
    End Sub
End Class
