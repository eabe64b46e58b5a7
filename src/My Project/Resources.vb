Namespace My.Resources
    ' The icons are blank 16x16 placeholders, embedded from src/Resources.
    Friend Module Resources
        ''' <summary>
        ''' Each read builds a new Bitmap from the embedded stream, so repeated reads give separate
        ''' objects that the caller owns and may dispose.
        ''' </summary>
        Friend ReadOnly Property rssicon() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("rssicon.png"))
            End Get
        End Property

        ''' <summary>
        ''' Like rssicon, every read creates a new Bitmap rather than returning a cached one.
        ''' </summary>
        Friend ReadOnly Property folder() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("folder.png"))
            End Get
        End Property
    End Module
End Namespace
