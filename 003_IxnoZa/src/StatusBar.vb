' Renders a three-column status bar showing the client's IP address, the company name with an
' optional change-company link and a training-license note, and the username as a logoff link.
Imports System.Web.UI

<ToolboxData("<{0}:StatusBar runat=server></{0}:StatusBar>")>
Public Class StatusBar
    Inherits WebControls.WebControl

    Property Username As String
    Property CompanyName As String
    Property CompanyLink As Boolean
    Property TrainingLicense As Boolean

    Protected Overrides Sub RenderContents(ByVal writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<table class=""statusBar""><tr>")


        writer.Write("<td width=""33%"">")
        ' The client address is read directly from the current request rather than from a
        ' property.
        writer.Write("<span class=""statusBarItem"">" & Web.HttpContext.Current.Request.UserHostAddress & "</span>")
        writer.Write("</td>")


        writer.Write("<td align=""center"" width=""33%"">")
        If CompanyLink Then
            writer.Write("<a class=""statusBarItem"" title=""Change Company"" href=""changecompany.aspx"">")
        End If
        ' The company name and username are HTML-encoded, and the link tags wrap the name only
        ' when CompanyLink is set.
        writer.Write(Web.HttpUtility.HtmlEncode(CompanyName))
        If TrainingLicense Then
            writer.Write(" (Training license)")
        End If
        If CompanyLink Then
            writer.Write("</a>")
        End If
        writer.Write("</td>")

        writer.Write("<td width=""33%"" align=""right"">")
        writer.Write("<a class=""statusBarItem"" title=""Logoff"" href=""login.aspx?logoff=true"">" & Web.HttpUtility.HtmlEncode(Username) & "</a>")
        writer.Write("</td>")


        writer.Write("</tr></table>")
    End Sub

    ''' <summary>
    ''' Sets all four properties at once; they are read only when RenderContents runs.
    ''' </summary>
    Sub New(mUsername As String, mCompanyName As String, mCompanyLink As Boolean, mTraining As Boolean)

        Username = mUsername
        CompanyName = mCompanyName
        CompanyLink = mCompanyLink
        TrainingLicense = mTraining

    End Sub
End Class
