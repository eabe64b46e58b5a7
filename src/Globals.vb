Module Globals
    ' The feed list that the whole program shares.
    Public FeedsManager As New Microsoft.Feeds.Interop.FeedsManager
End Module
