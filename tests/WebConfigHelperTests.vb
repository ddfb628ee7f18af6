Imports System.IO
Imports Xunit

<Collection("Desktop")>
Public Class WebConfigHelperTests
    Private Shared ReadOnly Exe As String = Path.Combine(AppContext.BaseDirectory, "WebConfigHelper.exe")

    ' The arguments name the application and SQL server; with no IIS here the path lookup
    ' gives up after its polls and the form ends in its own message, then closes.
    <Fact>
    Public Sub LoadWithoutIISEndsInTheCodesMessage()
        Using Program As New Desktop(Exe, "IISApp=shop", "SQLServer=db1")
            Assert.True(Program.WaitForWindow("Configure ASP.NET Permissions"))
            Assert.True(Program.WaitForWindow("WebConfigHelper"))
            Dim Text As String = Desktop.ScreenText()
            Assert.Contains("Unable to configure", Text)
            Assert.Contains("Local Path for the application: shop", Text)
            Program.Key("Return")
            Assert.True(Program.Process.WaitForExit(20000))
        End Using
    End Sub
End Class
