Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RSS_Feed_Popper.Options
        End Sub
    End Class
End Namespace
