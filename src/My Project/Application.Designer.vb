Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MangaBoxDownloader.Home
        End Sub
    End Class
End Namespace
