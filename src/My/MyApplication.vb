Namespace My
    ' The program starts on the sign-in screen; it ends when that screen closes.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Nations.SignIn
        End Sub
    End Class
End Namespace
