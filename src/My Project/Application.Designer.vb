Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BrileVik.startup
        End Sub
    End Class
End Namespace
