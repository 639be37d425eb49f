Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' The Login form is the first window created at startup.
            Me.MainForm = Global.lorvorio.Login
        End Sub
    End Class
End Namespace
