' Renders a hidden, empty audio element with the fixed id SoundPlayer and no sources of its own.
Imports System.Web.UI

<ToolboxData("<{0}:SoundPlayer runat=server></{0}:SoundPlayer>")>
Public Class SoundPlayer
    Inherits WebControls.WebControl

    Protected Overrides Sub RenderContents(ByVal writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<audio id=""SoundPlayer"" style=""display: none;"" >")
        writer.Write("</audio>")
    End Sub

End Class
