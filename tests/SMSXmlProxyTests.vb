Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml.Linq
Imports Xunit

' Calls SMSXmlProxy.asmx, served by the web host (port from WEBHOST_PORT, default 8080), as a SOAP
' client does, with a Server URL of either generation: "7" is the ASMX stand-in served by the same
' host, "8" the self-hosted WCF stand-in this fixture starts. The v7 stand-in keeps its changes
' while the host runs: run these against a freshly started host (./check starts one).
Public Class SMSServer8Fixture
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Address = "http://127.0.0.1:" & CType(Free.LocalEndpoint, IPEndPoint).Port & "/SMSXMLWebService"
        Free.Stop()
        Server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppContext.BaseDirectory, "SMSServer8.exe") & """ " & Address) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class

Public Class SMSXmlProxyTests
    Implements IClassFixture(Of SMSServer8Fixture)

    Private Shared ReadOnly Port As String = If(Environment.GetEnvironmentVariable("WEBHOST_PORT"), "8080")
    Private Shared ReadOnly Proxy As String = "http://127.0.0.1:" & Port & "/smsxmlproxy/SMSXmlProxy.asmx"
    Private Shared ReadOnly L As XNamespace = "http://localhost"
    Private ReadOnly Server8 As String

    Public Sub New(ByVal Fixture As SMSServer8Fixture)
        Server8 = Fixture.Address
    End Sub

    Private Function Server(ByVal Generation As String) As String
        Return If(Generation = "7", "http://127.0.0.1:" & Port & "/smsserver7/smsXMLWebService.asmx", Server8)
    End Function

    ''' <summary>Posts one call; returns the response element, or the soap:Fault of a failed call.</summary>
    Private Function Soap(ByVal Method As String, ByVal Generation As String, ByVal Parameters As String, Optional ByVal Password As String = "gate42") As XElement
        Dim UserElement As String = If(Method = "QUARIRIALogin" OrElse Method = "QUARIRIAGetSystemParameters", "UserName", "Username")
        Dim Envelope As String = "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<" & Method & " xmlns=""http://localhost""><Server>" & Server(Generation) & "</Server>" &
            "<" & UserElement & ">operator</" & UserElement & "><Password>" & Password & "</Password>" & Parameters &
            "</" & Method & "></soap:Body></soap:Envelope>"
        Dim Request As HttpWebRequest = CType(WebRequest.Create(Proxy), HttpWebRequest)
        Request.Method = "POST"
        Request.ContentType = "text/xml; charset=utf-8"
        Request.Headers.Add("SOAPAction", """http://localhost/" & Method & """")
        Request.Timeout = 120000
        Using Body As New StreamWriter(Request.GetRequestStream())
            Body.Write(Envelope)
        End Using
        Dim Response As WebResponse
        Try
            Response = Request.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            Response = ex.Response
        End Try
        Using Reader As New StreamReader(Response.GetResponseStream())
            Return XDocument.Parse(Reader.ReadToEnd()).Root.Elements().First().Elements().First()
        End Using
    End Function

    Private Function DeviceStatus(ByVal Generation As String, ByVal ParamArray Devices() As String) As XElement()
        Dim Requests As String = String.Concat(Devices.Select(Function(d) "<XML_DeviceRequest><DeviceType>" & d.Split(" "c)(0) & "</DeviceType><DeviceID>" & d.Split(" "c)(1) & "</DeviceID></XML_DeviceRequest>"))
        Return Soap("QUARIRIAGetDeviceStatus", Generation, "<DeviceStatusRequestDocument>" & Requests & "</DeviceStatusRequestDocument>").Descendants(L + "XML_DeviceStatus").ToArray
    End Function

    ' Statuses as the stand-in holds them, sorted by description; the unknown device comes
    ' back as the proxy's own ERROR entry carrying the server's message.
    <Theory, InlineData("7"), InlineData("8")>
    Public Sub GetDeviceStatusSortsByDescriptionWithErrorEntry(ByVal Generation As String)
        Dim Devices() As XElement = DeviceStatus(Generation, "MONITORPOINT_DEVICE 7", "DOOR_DEVICE 99", "AUXILIARY_OUTPUT 3", "DOOR_DEVICE 2")
        Assert.Equal({"Car Park Lights", "Comms Room Motion", "ERROR", "Loading Bay"}, Devices.Select(Function(d) d.Element(L + "DeviceDescription").Value))
        Assert.Equal({"UNLOCKED", "OPEN"}, Devices(3).Elements(L + "Status").Select(Function(s) s.Element(L + "StatusCode").Value))
        Assert.Equal("DOOR_DEVICE", Devices(3).Element(L + "DeviceType").Value)
        Assert.Equal("ERROR", Devices(2).Element(L + "Status").Element(L + "StatusCode").Value)
        Assert.Contains("No device DOOR_DEVICE 99", Devices(2).Element(L + "Status").Element(L + "StatusDescription").Value)
        ' More devices than one wait can hold are asked ten at a time, and each answers.
        Assert.Equal(70, DeviceStatus(Generation, Enumerable.Repeat("DOOR_DEVICE 2", 70).ToArray).Length)
    End Sub

    ' Each command reaches the device, the proxy waits its delay, and the status shows it.
    <Theory, InlineData("7"), InlineData("8")>
    Public Sub SendDeviceCommandChangesTheDoor(ByVal Generation As String)
        For Each Step_ In {New With {.Code = 1, .Delay = 500, .Status = "UNLOCKED"}, New With {.Code = 2, .Delay = 0, .Status = "LOCKED"}}
            Dim Watch As Stopwatch = Stopwatch.StartNew()
            Dim Reply As XElement = Soap("QUARIRIASendDeviceCommand", Generation, "<SendDeviceCommandRequestDocument><XML_SendDeviceCommandRequest>" &
                "<DeviceType>DOOR_DEVICE</DeviceType><DeviceID>1</DeviceID><CommandType>MANUAL_COMMAND</CommandType><CommandCode>" & Step_.Code & "</CommandCode>" &
                "<TailStructureNumber>0</TailStructureNumber><Value1>0</Value1><Delay>" & Step_.Delay & "</Delay></XML_SendDeviceCommandRequest></SendDeviceCommandRequestDocument>")
            Assert.Equal("QUARIRIASendDeviceCommandResponse", Reply.Name.LocalName)
            Assert.True(Watch.ElapsedMilliseconds >= Step_.Delay)
            Assert.Equal(Step_.Status, DeviceStatus(Generation, "DOOR_DEVICE 1")(0).Element(L + "Status").Element(L + "StatusCode").Value)
        Next
    End Sub

    ' Acknowledge, then clear; a cleared alarm is gone, so clearing it again fails.
    <Theory, InlineData("7"), InlineData("8")>
    Public Sub ClearOutstandingAlarmAcknowledgesThenRemoves(ByVal Generation As String)
        Dim Replies As New List(Of String)
        For Each Action As String In {"Acknowledge", "Clear", "Clear"}
            Dim Reply As XElement = Soap("QUARIRIAClearOutstandingAlarm", Generation, "<AlarmClearRequestDocument><AlarmID>501</AlarmID><Message>checked</Message>" &
                "<AlarmAction>" & Action & "</AlarmAction></AlarmClearRequestDocument><DegradedMode>false</DegradedMode>")
            Replies.Add(Reply.Name.LocalName & " " & Reply.Value)
        Next
        Assert.Equal({"QUARIRIAClearOutstandingAlarmResponse ", "QUARIRIAClearOutstandingAlarmResponse "}, Replies.Take(2))
        Assert.StartsWith("Fault ", Replies(2))
        Assert.Contains("No outstanding alarm 501", Replies(2))
    End Sub

    ' The server's clock and time zone.
    <Theory, InlineData("7"), InlineData("8")>
    Public Sub GetSystemParametersGivesTheServersClockAndZone(ByVal Generation As String)
        Dim Reply As XElement = Soap("QUARIRIAGetSystemParameters", Generation, "").Element(L + "QUARIRIAGetSystemParametersResult")
        Assert.Equal(TimeZoneInfo.Local.StandardName, Reply.Element(L + "StandardTimeZoneName").Value)
        Assert.Equal(TimeZoneInfo.Local.GetUtcOffset(Date.Now).TotalMinutes, CDbl(Reply.Element(L + "UTCTimeOffsetMins").Value))
        Assert.InRange(Xml.XmlConvert.ToDateTime(Reply.Element(L + "UTC").Value, Xml.XmlDateTimeSerializationMode.Utc), Date.UtcNow.AddMinutes(-1), Date.UtcNow)
        Assert.Equal(New Date(2000, 1, 1), Xml.XmlConvert.ToDateTime(Reply.Element(L + "SystemStartDate").Value, Xml.XmlDateTimeSerializationMode.Unspecified))
    End Sub

    ' The configured user logs in.
    <Theory, InlineData("7"), InlineData("8")>
    Public Sub LoginWithTheRightPassword(ByVal Generation As String)
        Assert.Equal("true", Soap("QUARIRIALogin", Generation, "").Value)
    End Sub

    ' A wrong password gives False, not a fault (only the older generation's credentials
    ' reach the server over plain http).
    <Fact>
    Public Sub LoginWithAWrongPasswordIsFalse()
        Assert.Equal("false", Soap("QUARIRIALogin", "7", "", "wrong").Value)
    End Sub

    ' The proxy's public copy: a missing key gives the default without storing it; Save and a
    ' new instance bring the values back.
    <Fact>
    Public Sub SettingsDicRoundTrip()
        Dim Folder As String = Path.Combine(Path.GetTempPath, "smsxmlproxy-" & Guid.NewGuid.ToString("N"))
        Dim Settings As New SMS_Xml_Proxy.SettingsDic("Settings.xml", Folder)
        Assert.Equal("sql1", Settings("Server", "sql1"))
        Settings("User") = "bob"
        Settings.Save()
        Dim Again As New SMS_Xml_Proxy.SettingsDic("Settings.xml", Folder)
        Assert.Equal("bob", Again("User"))
        Assert.False(Again.SettingsInternal.ContainsKey("Server"))
        Directory.Delete(Folder, True)
    End Sub
End Class
