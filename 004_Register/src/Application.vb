' Makes the Register form the window shown at application startup.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Register.Register
        End Sub
    End Class
End Namespace
