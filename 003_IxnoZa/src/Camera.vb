Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

<DefaultProperty("Text"), _
    ToolboxData("<{0}:Camera runat=server></{0}:Camera>")> _
Public Class Camera
    Inherits WebControl

    Public Property Vendor() As String
    Public Property [DVCameraID]() As Integer
    Public Property [VideoChannel]() As Integer
    Public Property [LayoutNumber]() As Integer
    Public Property [DisplayText]() As String
    Public Property [IP]() As String
    Public Property [Username]() As String
    Public Property [Password]() As String
    Public Property [Thumbnail]() As Boolean
    Public Property [ThumbnailWidth]() As Integer = 320
    Public Property [ThumbnailHeight]() As Integer = 240
    Public Property [ShowAlarms]() As Boolean
    Public Property [ShowActivity]() As Boolean
    Public Property [ShowPTZ]() As Boolean
    Public Property [ClickHoldPTZ]() As Boolean
    Public Property [Presets]() As New Dictionary(Of String, Integer)
    Public Property [ForceJPEG]() As Boolean
    Public Property [ViewJPEGFPS]() As String

    Private Enum Format As Integer
        CamJpg = 0
        CamMjpeg = 1
        CamH264 = 2
    End Enum

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        Dim sSizing As String = ""
        Dim sCameraChannel As String = ""
        Dim eCameraFormat As Format

        If (Thumbnail = True) Then sSizing = "width=" & ThumbnailWidth & " height=" & ThumbnailHeight

        eCameraFormat = Format.CamMjpeg
        If (ForceJPEG = True) Then
            eCameraFormat = Format.CamJpg
        Else
            ' If Android, use JPEG instead (MJPEG breaks the browser)
            ' Except for Firefox, which functions normally.
            If (If(Me.Page.Request.UserAgent, "").ToLower.Contains("android") AndAlso Not If(Me.Page.Request.UserAgent, "").ToLower.Contains("firefox")) Then eCameraFormat = Format.CamJpg

            ' If Internet Explorer, use JPEG instead (MJPEG is very heavy)
            If (If(Me.Page.Request.UserAgent, "").ToLower.Contains("msie")) Then eCameraFormat = Format.CamJpg
        End If

        Select Case Vendor
            Case "Axis IP Camera", "Bosch IP Camera", "Axis Camera"
                Username = StringCipher.XorString(Username, "CIPHER_KEY_PLACEHOLDER", True)
                Password = StringCipher.XorString(Password, "CIPHER_KEY_PLACEHOLDER", True)
            Case "Axis Cameras"
                Password = StringCipher.XorString(Password, "CIPHER_KEY_PLACEHOLDER", True)
                sCameraChannel = "&camera=" & VideoChannel
        End Select

        Dim sLoginInfo As String = ""
        If (Username <> "" OrElse Password <> "") Then sLoginInfo = Username & ":" & Password & "@"
        writer.Write("<div " & If(Thumbnail = True, "style=""width:" & ThumbnailWidth & "px;height:" & ThumbnailHeight & "px;""", "") & " class=""camera"">")

        If (ShowPTZ = True) Then
            writer.Write("<span class=""cameraControls"">")

            ' Zoom Foot Pedals
            Select Case Vendor
                Case "Axis IP Camera", "Axis Cameras", "Axis Camera"
                    writer.Write("<a class=""nodeco"" style=""margin-left:8px;"" href=""#0"" onclick=""ptzProxy('" & ("http://" & IP & "/axis-cgi/com/ptz.cgi?rzoom=2500" & sCameraChannel) & "', '" & Username & "', '" & Password & "')"">Zoom In</a>")
                    writer.Write("<a class=""nodeco"" style=""margin-left:8px;"" href=""#0"" onclick=""ptzProxy('" & ("http://" & IP & "/axis-cgi/com/ptz.cgi?rzoom=-2500" & sCameraChannel) & "', '" & Username & "', '" & Password & "')"">Zoom Out</a>")
            End Select

            ' Back To View / Full Screen
            If (DVCameraID = 0) Then
                writer.Write("<a class=""nodeco"" style=""margin-left:8px;"" href=""matrix.aspx?LayoutNumber=" & LayoutNumber & """>Back to View</a>")
            Else
                writer.Write("<a class=""nodeco"" style=""margin-left:8px;"" href=""matrix.aspx?LayoutNumber=" & LayoutNumber & "&DVCameraID=" & DVCameraID & """>Full Screen</a>")
            End If

            ' Presets
            If (Presets.Count <> 0) Then
                writer.Write("<a class=""nodeco"" style=""margin-left:8px;"" href=""#0"" onclick=""togglePresets('" & ("Presets" & DVCameraID) & "')"">Presets</a>")

                Dim dd As New DropDownList
                dd.Items.Add(New ListItem("(Select Preset)", ""))
                For Each kv As KeyValuePair(Of String, Integer) In Presets
                    Dim li As New ListItem(kv.Key)
                    Select Case Vendor
                        Case "Axis IP Camera", "Axis Cameras"
                            li.Value = "http://" & IP & "/axis-cgi/com/ptz.cgi?gotoserverpresetno=" & kv.Value & sCameraChannel
                    End Select
                    dd.Items.Add(li)
                Next
                dd.CssClass = "cameraPresets cameraPresetsInvisible"
                dd.ID = "Presets" & DVCameraID
                dd.Attributes("onchange") = "ptzProxy(this.value, '" & Username & "', '" & Password & "')"
                dd.RenderControl(writer)
            End If
            writer.Write("</span>")


        Else
            writer.Write("<a href=""matrix.aspx?LayoutNumber=" & LayoutNumber)
            If (DVCameraID <> 0) Then
                writer.Write("&DVCameraID=" & DVCameraID)
            End If
            writer.Write(""">")
        End If

        Dim sCameraOptions As String = ""
        Dim sOnLoadVerify As String
        Dim sOnErrorVerify As String
        If (Thumbnail = False OrElse ViewJPEGFPS = "Unlimited") Then ' Either Full Screen, or unlimited JPEG FPS
            sOnLoadVerify = " onload=""reloadImg('DVCameraID" & DVCameraID & "')"" "
            sOnErrorVerify = " onerror=""reloadImg('DVCameraID" & DVCameraID & "')"" "
        Else
            sOnLoadVerify = " onload=""setTimeout(function() {reloadImg('DVCameraID" & DVCameraID & "')}, " & (1000 / ViewJPEGFPS) & ")"" "
            sOnErrorVerify = " onerror=""setTimeout(function() {reloadImg('DVCameraID" & DVCameraID & "')}, " & (1000 / ViewJPEGFPS) & ")"" "
        End If

        ' This is the display label
        writer.Write("<span class=""cameraLabel"">" & DisplayText & "</span>")

        Select Case Vendor
            Case "Axis IP Camera", "Axis Cameras", "Axis Camera"
                sCameraOptions = "?text=0"
                If (Thumbnail = True) Then sCameraOptions &= "&resolution=CIF"
                sCameraOptions &= sCameraChannel

                Dim PTZClickAction As String = ""
                Dim PTZMouseDownJoystick As String = ""
                Dim PTZMouseUpJoystick As String = ""
                Dim PTZTouchStartJoystick As String = ""
                Dim PTZTouchEndJoystick As String = ""

                If (ShowPTZ = True) Then
                    If (ClickHoldPTZ = True) Then
                        PTZMouseDownJoystick = " onmousedown=""if ('ontouchstart' in document.documentElement == false) { ptzAxisJoystick('http://" & IP & "', 'DVCameraID" & DVCameraID & "', '" & sCameraChannel & "', '" & Username & "', '" & Password & "', event) }"""
                        PTZMouseUpJoystick = " onmouseup=""if ('ontouchend' in document.documentElement == false) { ptzAxisJoystickStop('http://" & IP & "', '" & sCameraChannel & "', '" & Username & "', '" & Password & "') }"""
                        PTZTouchStartJoystick = " ontouchstart=""ptzAxisJoystick('http://" & IP & "', 'DVCameraID" & DVCameraID & "', '" & sCameraChannel & "', '" & Username & "', '" & Password & "', event.touches[0])"""
                        PTZTouchEndJoystick = " ontouchend=""ptzAxisJoystickStop('http://" & IP & "', '" & sCameraChannel & "', '" & Username & "', '" & Password & "')"""
                    Else
                        PTZClickAction = " onclick=""ptzAxisCenter('http://" & IP & "', 'DVCameraID" & DVCameraID & "', '" & sCameraChannel & "', '" & Username & "', '" & Password & "', event)"""
                    End If
                End If

                Select Case eCameraFormat
                    Case Format.CamJpg
                        Dim sCameraImgPath As String = """http://" & sLoginInfo & IP & "/axis-cgi/jpg/image.cgi" & sCameraOptions & """"
                        writer.Write("<img" & sOnLoadVerify & sOnErrorVerify & "class=""" & eCameraFormat.ToString & """ id=""DVCameraID" & DVCameraID & """ " & sSizing & " src=" & sCameraImgPath & " srcOriginal=" & sCameraImgPath & PTZClickAction & PTZMouseDownJoystick & PTZMouseUpJoystick & PTZTouchStartJoystick & PTZTouchEndJoystick & " />")
                    Case Format.CamMjpeg
                        writer.Write("<img class=""" & eCameraFormat.ToString & """ id=""DVCameraID" & DVCameraID & """ " & sSizing & " src=""http://" & sLoginInfo & IP & "/axis-cgi/mjpg/video.cgi" & sCameraOptions & """" & PTZClickAction & PTZMouseDownJoystick & PTZMouseUpJoystick & PTZTouchStartJoystick & PTZTouchEndJoystick & " />")
                End Select

            Case "Sony IP Camera", "Sony IP Camera (MPEG4)"
                Select Case eCameraFormat
                    Case Format.CamJpg
                        Dim sCameraImgPath As String = """http://" & sLoginInfo & IP & "/oneshotimage.jpg"""
                        writer.Write("<img" & sOnLoadVerify & sOnErrorVerify & "class=""" & eCameraFormat.ToString & """ id=""DVCameraID" & DVCameraID & """ " & sSizing & " src=" & sCameraImgPath & " srcOriginal=" & sCameraImgPath & "/>")
                    Case Format.CamMjpeg
                        writer.Write("<img " & sSizing & " src=""http://" & sLoginInfo & IP & "/mjpeg""/>")
                End Select

            Case "Bosch IP Camera"
                If (Thumbnail = True) Then sCameraOptions = "?JpegSize=M"
                Dim sCameraImgPath As String = """http://" & sLoginInfo & IP & "/snap.jpg" & sCameraOptions & """"
                writer.Write("<img" & sOnLoadVerify & sOnErrorVerify & "class=""" & eCameraFormat.ToString & """ id=""DVCameraID" & DVCameraID & """ " & sSizing & " src=" & sCameraImgPath & " srcOriginal=" & sCameraImgPath & "/>")
        End Select

        If (ShowPTZ = False) Then
            writer.Write("</a>")
        End If

        writer.Write("</div>")
    End Sub

End Class
