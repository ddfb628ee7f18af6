Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

<DefaultProperty("Text"), _
 ToolboxData("<{0}:Message runat=server></{0}:Message>")> _
Public Class Message
    Inherits WebControl

    <Bindable(True), _
    Category("Appearance"), _
    DefaultValue(""), _
    Localizable(True)> _
    Public Property [Text]() As String
        Get
            Dim s As String = CStr(ViewState("Text"))
            Return If(s Is Nothing, String.Empty, s)
        End Get
        Set(ByVal Value As String)
            ViewState("Text") = Value
        End Set
    End Property

    Public URL As String

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        If (URL <> "") Then
            writer.Write("<a href=""" & URL & """>")
        End If
        writer.Write(Text)
        If (URL <> "") Then
            writer.Write("</a>")
        End If
    End Sub

    Public Sub New(ByVal mText As String, Optional ByVal Err As Boolean = False, Optional ByVal Success As Boolean = False, Optional ByVal mURL As String = Nothing)
        Text = mText
        URL = mURL

        If (Err = True) Then
            CssClass = "messageError"
        ElseIf (Success = True) Then
            CssClass = "messageSuccess"
        Else
            CssClass = "message"
        End If
    End Sub
End Class
