Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' startupcheck is the hidden main form: it shows main, and closing it ends the program.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WallpaperChangeScheduler.startupcheck
        End Sub
    End Class
End Namespace
