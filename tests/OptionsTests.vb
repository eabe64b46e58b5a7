' The Options dialog's jobs, run through the shared FeedsManager on a fresh store on disk:
' a feed "Root feed" in the root, and a folder "News" holding the feed "Tech news" and the
' folder "Tech".
Public Class OptionsTests
    Implements IDisposable

    Private ReadOnly Store As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Dialog As New RSS_Feed_Popper.Options

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Store, "News", "Tech"))
        File.WriteAllText(Path.Combine(Store, "Root feed"), "http://example.org/root")
        File.WriteAllText(Path.Combine(Store, "News", "Tech news"), "http://example.org/tech")
        Environment.SetEnvironmentVariable("FEEDS_STORE", Store)
        Dialog.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialog.Dispose()
        Directory.Delete(Store, True)
    End Sub

    Private Function Node(ByVal Name As String) As TreeNode
        Return Dialog.TreeView1.Nodes.Find(Name, True).Single()
    End Function

    ' Answers each InputBox that the next click opens, in order.
    Private Sub Answer(ByVal ParamArray Answers() As String)
        Dim Queue As New Queue(Of String)(Answers)
        Dim Ticker As New Timer With {.Interval = 50}
        AddHandler Ticker.Tick, Sub()
                                    Dim Box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                    If Box Is Dialog OrElse Queue.Count = 0 Then Return
                                    Box.Controls.OfType(Of TextBox)().Single().Text = Queue.Dequeue()
                                    CType(Box.AcceptButton, Button).PerformClick()
                                    If Queue.Count = 0 Then Ticker.Stop()
                                End Sub
        Ticker.Start()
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
    End Sub

    <Fact>
    Public Sub AddFolderMakesASubfolder()
        Dialog.TreeView1.SelectedNode = Node("News")
        Answer("Sports")
        Dialog.AddFolderButton.PerformClick()
        Assert.True(Directory.Exists(Path.Combine(Store, "News", "Sports")))
        Assert.Equal(1, Node("News\Sports").ImageIndex)
    End Sub

    <Fact>
    Public Sub RemoveDeletesAFeedOrAFolderWithItsContent()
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
