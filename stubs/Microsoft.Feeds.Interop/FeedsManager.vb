' Stand-in for Windows' common feed list (the COM interop Microsoft.Feeds.Interop), absent here.
' The list is kept on disk: each feed folder a directory, each feed a file named by the feed that
' holds its address. The root is the folder that FEEDS_STORE names, else Feeds in the user's local
' application data. A Path joins the names from the root with "\"; the root's Path is "".
Public Class FeedsManager
    Public ReadOnly Property RootFolder As IFeedFolder
        Get
            Return GetFolder("")
        End Get
    End Property

    Public Function GetFolder(ByVal Path As String) As IFeedFolder
        If Not Directory.Exists(Locate(Path)) Then Throw New DirectoryNotFoundException("No feed folder at " & Path)
        Return New IFeedFolder With {.Path = Path}
    End Function

    Public Sub DeleteFeed(ByVal Path As String)
        Dim Feed As String = Locate(Path)
        If Not File.Exists(Feed) Then Throw New FileNotFoundException("No feed at " & Path)
        File.Delete(Feed)
    End Sub

    Public Sub DeleteFolder(ByVal Path As String)
        Directory.Delete(Locate(Path), True)
    End Sub

    Friend Shared Function Locate(ByVal Path As String) As String
        Dim Root As String = Environment.GetEnvironmentVariable("FEEDS_STORE")
        If String.IsNullOrEmpty(Root) Then Root = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Feeds")
        Directory.CreateDirectory(Root)
        Return IO.Path.Combine(Root, Path.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Function
End Class

' The interop's interface names are kept; here they are classes, and a folder shares a feed's Path
' and Name.
Public Class IFeed
    Public Property Path As String

    Public ReadOnly Property Name As String
        Get
            Return Path.Substring(Path.LastIndexOf("\"c) + 1)
        End Get
    End Property
End Class

Public Class IFeedFolder
    Inherits IFeed

    Public ReadOnly Property Feeds As IEnumerable(Of IFeed)
        Get
            Return Directory.GetFiles(FeedsManager.Locate(Path)).Select(Function(F) New IFeed With {.Path = Join(IO.Path.GetFileName(F))})
        End Get
    End Property

    Public ReadOnly Property Subfolders As IEnumerable(Of IFeedFolder)
        Get
            Return Directory.GetDirectories(FeedsManager.Locate(Path)).Select(Function(D) New IFeedFolder With {.Path = Join(IO.Path.GetFileName(D))})
        End Get
    End Property

    Public Sub CreateFeed(ByVal Name As String, ByVal Url As String)
        Dim Feed As String = FeedsManager.Locate(Join(Name))
        If File.Exists(Feed) Then Throw New IOException("There is a feed named " & Name & " already")
        File.WriteAllText(Feed, Url)
    End Sub

    Public Sub CreateSubfolder(ByVal Name As String)
        Directory.CreateDirectory(FeedsManager.Locate(Join(Name)))
    End Sub

    Private Function Join(ByVal Name As String) As String
        If Name = "" Then Throw New ArgumentException("A feed or folder needs a name")
        Return If(Path = "", Name, Path & "\" & Name)
    End Function
End Class
