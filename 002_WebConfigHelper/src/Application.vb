' Makes the ASPNetLogon form the window the application opens at startup.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WebConfigHelper.ASPNetLogon
        End Sub
    End Class
End Namespace
