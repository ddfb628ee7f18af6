' Stand-in for the access-control server's SMS XML web service, new generation: a self-hosted WCF
' service (WSHttpBinding, security None) on 127.0.0.1 answering the five operations SMSXmlProxy
' calls, with the contract name, namespace and actions of ISMSXMLWebService, over the users,
' devices and alarms of sms-data.xml.  Start: mono SMSServer8.exe [address]
Imports System.ServiceModel
Imports SMS_Xml_Proxy.SMSXmlWebService8

<ServiceContract(Name:="ISMSXMLWebService", [Namespace]:="http://QUARIRIA.com")> _
Public Interface ISMSServer8
    <OperationContract()> Function QUARIRIALogin() As Boolean
    <OperationContract()> Function QUARIRIAGetSystemParameters() As XML_SystemParameters
    <OperationContract()> Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus()
    <OperationContract()> Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest)
    <OperationContract()> Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest) As XML_AlarmStatus()
End Interface

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, IncludeExceptionDetailInFaults:=True)> _
Public Class SMSServer
    Implements ISMSServer8

    Private ReadOnly Data As New SMSData(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sms-data.xml"))

    ''' <summary>
    ''' The service's binding checks the caller's user name and password before any operation runs,
    ''' so a caller that gets here is logged in. Over plain http (security None, see README) no
    ''' credentials travel and every caller gets here: the wrong-password path shows only through
    ''' the older generation's stand-in.
    ''' </summary>
    Public Function QUARIRIALogin() As Boolean Implements ISMSServer8.QUARIRIALogin
        Return True
    End Function

    Public Function QUARIRIAGetSystemParameters() As XML_SystemParameters Implements ISMSServer8.QUARIRIAGetSystemParameters
        Return Data.SystemParameters(Of XML_SystemParameters)()
    End Function

    Public Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus() Implements ISMSServer8.QUARIRIAGetDeviceStatus
        Return DeviceStatusRequest.Select(Function(r) Data.DeviceStatus(Of XML_DeviceStatus, XML_Status)(r.DeviceType.ToString, r.DeviceID)).ToArray
    End Function

    Public Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest) Implements ISMSServer8.QUARIRIASendDeviceCommand
        For Each Command As XML_SendDeviceCommandRequest In SendCommandRequest
            Data.SendCommand(Command.DeviceType.ToString, Command.DeviceID, Command.CommandCode)
        Next
    End Sub

    Public Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest) As XML_AlarmStatus() Implements ISMSServer8.QUARIRIAClearOutstandingAlarm
        Return AlarmClearRequest.Select(Function(r) New XML_AlarmStatus With {
            .AlarmID = r.AlarmID,
            .AlarmActionStatus = [Enum].Parse(GetType(enAlarmActionStatus), Data.ClearAlarm(r.AlarmID, r.AlarmAction = enAlarmAction.Clear))}).ToArray
    End Function

End Class

Module Program
    Sub Main(ByVal Args() As String)
        Dim Address As String = If(Args.Length > 0, Args(0), "http://127.0.0.1:8091/SMSXMLWebService")
        Dim Host As New ServiceHost(GetType(SMSServer), New Uri(Address))
        Host.AddServiceEndpoint(GetType(ISMSServer8), New WSHttpBinding(SecurityMode.None), "")
        Host.Open()
        Console.WriteLine("SMS XML web service stand-in (new generation) on " & Address)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
