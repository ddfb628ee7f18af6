' Stand-in for the access-control server's SMS XML web service, older generation (ASMX,
' document/literal, namespace http://QUARIRIA.com): the five calls SMSXmlProxy makes, over the
' users, devices and alarms of ../SMSServer/sms-data.xml. Served by webhost/ at /smsserver7.
Imports System.Web
Imports System.Web.Services
Imports SMS_Xml_Proxy.SMSXmlWebService7

<WebService([Namespace]:="http://QUARIRIA.com")> _
Public Class smsXMLWebService
    Inherits WebService

    Private Shared ReadOnly Data As New SMSData(IO.Path.Combine(HttpRuntime.BinDirectory, "sms-data.xml"))

    ''' <summary>
    ''' The user and password come by HTTP Basic authentication: a call without them is answered
    ''' with the challenge, which the client meets by sending its credentials again.
    ''' </summary>
    <WebMethod()> _
    Public Function QUARIRIALogin() As Boolean
        Dim Auth As String = Context.Request.Headers("Authorization")
        If Auth Is Nothing OrElse Not Auth.StartsWith("Basic ") Then
            Context.Response.StatusCode = 401
            Context.Response.AddHeader("WWW-Authenticate", "Basic realm=""SMS""")
            Return False
        End If
        Dim User() As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(Auth.Substring(6))).Split(New Char() {":"c}, 2)
        Return Data.IsUser(User(0), User(1))
    End Function

    <WebMethod()> _
    Public Function QUARIRIAGetSystemParameters() As XML_SystemParameters
        Return Data.SystemParameters(Of XML_SystemParameters)()
    End Function

    <WebMethod()> _
    Public Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus()
        Return DeviceStatusRequest.Select(Function(r) Data.DeviceStatus(Of XML_DeviceStatus, XML_Status)(r.DeviceType.ToString, r.DeviceID)).ToArray
    End Function

    <WebMethod()> _
    Public Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest)
        For Each Command As XML_SendDeviceCommandRequest In SendCommandRequest
            Data.SendCommand(Command.DeviceType.ToString, Command.DeviceID, Command.CommandCode)
        Next
    End Sub

    <WebMethod()> _
    Public Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest) As XML_AlarmStatus()
        Return AlarmClearRequest.Select(Function(r) New XML_AlarmStatus With {
            .AlarmID = r.AlarmID,
            .AlarmActionStatus = [Enum].Parse(GetType(enAlarmActionStatus), Data.ClearAlarm(r.AlarmID, r.AlarmAction = enAlarmAction.Clear))}).ToArray
    End Function

End Class
