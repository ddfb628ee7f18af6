Imports System.ComponentModel
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Threading
Imports System.Collections.Generic
Imports System.Data.SqlClient

#Region "       Older Web Services 2.0.50727.3053"

Imports SMS_Xml_Proxy.SMSXmlWebService7

#End Region

#Region "       Newer Web Services 4.0.30319.1"

Imports SMS_Xml_Proxy.SMSXmlWebService8
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Security

#End Region


<System.Web.Services.WebService(Namespace:="http://localhost")>  _
<System.Web.Services.WebServiceBinding(ConformsTo:=System.Web.Services.WsiProfiles.BasicProfile1_1)>  _
<ToolboxItem(False)>  _
Public Class SMSXmlProxy
    Inherits System.Web.Services.WebService

#Region "       Old Web Services Assembly"

    Private GetDeviceStatusResponsesLock7 As New Object
    Private GetDeviceStatusResponses7 As New List(Of SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceStatus)

#End Region

#Region "       New Web Services Assembly"

    Private GetDeviceStatusResponsesLock8 As New Object
    Private GetDeviceStatusResponses8 As New List(Of SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus)

#End Region

#Region "       STRUCTURES"


    Public Class XML_DeviceRequest
        Public Property DeviceType As enDeviceTypes
        Public Property DeviceID As Integer
    End Class

    Public Class XML_Status
        Public Property StatusID() As Integer
        Public Property StatusCode() As String
        Public Property StatusDescription() As String
    End Class

    Public Class XML_DeviceStatus
        Public Property DeviceType() As enDeviceTypes
        Public Property DeviceID() As Integer
        Public Property DeviceDescription() As String
        <XmlElement("Status")>  _
         Public Property Status() As XML_Status()
    End Class

    Public Class XML_SendDeviceCommandRequest
        Public Property DeviceType() As enDeviceTypes
        Public Property DeviceID() As Integer
        Public Property CommandType() As enCommandType
        Public Property CommandCode() As Integer
        Public Property TailStructureNumber() As Integer
        Public Property TailInfoOption() As String
        Public Property Value1() As Integer
        Public Property Value2() As String
        Public Property Delay() As Integer
    End Class

    Public Class XML_Command
        Public Property CommandID() As Integer
        Public Property CommandCode() As Integer
        Public Property CommandDescription() As String
        Public Property TailStructureNumber() As Integer
        Public Property TailInfoOption() As String
    End Class

    Public Class XML_SystemParameters
        Public Property SystemStartDate() As Date
        Public Property SystemEndDate() As Date
        Public Property StandardTimeZoneName() As String
        Public Property DaylightSavingTimeZoneName() As String
        Public Property CurrentDateAndTime() As Date
        Public Property IsDayLightSavingTime() As Boolean
        Public Property UTC() As Date
        Public Property UTCTimeOffsetMins() As Double
    End Class

    Public Enum enAlarmAction
        Acknowledge
        Clear
    End Enum

    <Serializable()>  _
    <System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.233")>  _
    <XmlType(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enCommandType
        ALL_COMMAND = 0
        MANUAL_COMMAND = 1
        CONDITIONAL_COMMAND = 2
        SCHEDULED_COMMAND = 3
    End Enum

    Public Enum enDeviceTypes
        UNKNOWN_DEVICE = 0
        DOOR_DEVICE = 1
        MONITORPOINT_DEVICE = 2
        NODE_DEVICE = 3
        AUXILIARY_OUTPUT = 4
        READER_DEVICE = 5
        FLOOR_GROUP_DEVICE = 6
        FLOOR_DEVICE = 7
        READER_GROUP_DEVICE = 8
        CAMERA_DV_DEVICE = 9
        ACCESS_CODE_DEVICE = 10
        SCHEDULED_COMMAND_DEVICE = 11
        TRIGGER_COMMAND_DEVICE = 12
        AUXOUTPUT_GROUP_DEVICE = 13
        MONITOR_GROUP_DEVICE = 14
        SERVER = 15
        CLIENT = 16
        PREDEFINED_COMMAND_DEVICE = 1003
    End Enum

    Public Class XML_AlarmClearRequest
        Public Property AlarmID() As Integer
        Public Property Message() As String
        Public Property AlarmAction() As enAlarmAction
    End Class

#End Region

#Region "       PUBLIC WEB METHODS"

#Region "       QUARIRIAGetDeviceStatus"

    <WebMethod()>  _
        Public Function QUARIRIAGetDeviceStatus(ByVal Server As String, ByVal Username As String, ByVal Password As String, ByVal DeviceStatusRequestDocument() As XML_DeviceRequest) As XML_DeviceStatus()

        Dim DeviceStatus(DeviceStatusRequestDocument.Length - 1) As XML_DeviceStatus

        If Server.ToLower.EndsWith(".asmx") Then

            Dim DeviceStatusRequestDocument7(DeviceStatusRequestDocument.Length - 1) As SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceRequest
            Dim ManualResetEvents(DeviceStatusRequestDocument.Length - 1) As EventWaitHandle

            For i7 As Integer = 0 To DeviceStatusRequestDocument.Length - 1
                ManualResetEvents(i7) = New EventWaitHandle(False, EventResetMode.ManualReset)
                ManualResetEvents(i7).Set()
            Next

            GetDeviceStatusResponses7.Clear()
            ' QUARIRIA Device Control Network cannot handle large amounts of update requests, do 10 at a time.
            For i7 As Integer = 0 To DeviceStatusRequestDocument.Length - 1
                DeviceStatusRequestDocument7(i7) = New SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceRequest
                DeviceStatusRequestDocument7(i7).DeviceID = DeviceStatusRequestDocument(i7).DeviceID
                DeviceStatusRequestDocument7(i7).DeviceType = DeviceStatusRequestDocument(i7).DeviceType

                ManualResetEvents(i7).Dispose()
                ManualResetEvents(i7) = GetDeviceStatusAsync7(Server, Username, Password, DeviceStatusRequestDocument7(i7))
                If (i7 + 1) Mod 10 = 0 Then
                    For w7 As Integer = i7 - 9 To i7
                        ManualResetEvents(w7).WaitOne()
                    Next
                End If
            Next
            For w7 As Integer = 0 To ManualResetEvents.Length - 1
                ManualResetEvents(w7).WaitOne()
                ManualResetEvents(w7).Dispose()
            Next
            GetDeviceStatusResponses7.Sort(New DeviceStatusComparer7)


            For i7 As Integer = 0 To GetDeviceStatusResponses7.Count - 1

                DeviceStatus(i7) = New XML_DeviceStatus
                DeviceStatus(i7).DeviceDescription = GetDeviceStatusResponses7(i7).DeviceDescription
                DeviceStatus(i7).DeviceID = GetDeviceStatusResponses7(i7).DeviceID
                DeviceStatus(i7).DeviceType = GetDeviceStatusResponses7(i7).DeviceType
                DeviceStatus(i7).Status = New XML_Status(GetDeviceStatusResponses7(i7).Status.Length - 1) {}
                For s7 As Integer = 0 To GetDeviceStatusResponses7(i7).Status.Length - 1
                    DeviceStatus(i7).Status(s7) = New XML_Status
                    DeviceStatus(i7).Status(s7).StatusCode = GetDeviceStatusResponses7(i7).Status(s7).StatusCode
                    DeviceStatus(i7).Status(s7).StatusDescription = GetDeviceStatusResponses7(i7).Status(s7).StatusDescription
                    DeviceStatus(i7).Status(s7).StatusID = GetDeviceStatusResponses7(i7).Status(s7).StatusID
                Next

            Next
            
        Else

            Dim DeviceStatusRequestDocument8(DeviceStatusRequestDocument.Length - 1) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest
            Dim ManualResetEvents(DeviceStatusRequestDocument.Length - 1) As EventWaitHandle

            For i8 As Integer = 0 To DeviceStatusRequestDocument.Length - 1
                ManualResetEvents(i8) = New EventWaitHandle(False, EventResetMode.ManualReset)
                ManualResetEvents(i8).Set()
            Next

            GetDeviceStatusResponses8.Clear()
            ' QUARIRIA Device Control Network cannot handle large amounts of update requests, do 10 at a time.
            For i8 As Integer = 0 To DeviceStatusRequestDocument.Length - 1
                DeviceStatusRequestDocument8(i8) = New SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest
                DeviceStatusRequestDocument8(i8).DeviceID = DeviceStatusRequestDocument(i8).DeviceID
                ' The local device types follow the older service, so convert by name.
                DeviceStatusRequestDocument8(i8).DeviceType = [Enum].Parse(GetType(SMSXmlWebService8.enDeviceTypes), DeviceStatusRequestDocument(i8).DeviceType.ToString)

                ManualResetEvents(i8).Dispose()
                ManualResetEvents(i8) = GetDeviceStatusAsync8(Server, Username, Password, DeviceStatusRequestDocument8(i8))
                If (i8 + 1) Mod 10 = 0 Then
                    For w8 As Integer = i8 - 9 To i8
                        ManualResetEvents(w8).WaitOne()
                    Next
                End If
            Next
            For w8 As Integer = 0 To ManualResetEvents.Length - 1
                ManualResetEvents(w8).WaitOne()
                ManualResetEvents(w8).Dispose()
            Next
            GetDeviceStatusResponses8.Sort(New DeviceStatusComparer8)


            For i8 As Integer = 0 To GetDeviceStatusResponses8.Count - 1

                DeviceStatus(i8) = New XML_DeviceStatus
                DeviceStatus(i8).DeviceDescription = GetDeviceStatusResponses8(i8).DeviceDescription
                DeviceStatus(i8).DeviceID = GetDeviceStatusResponses8(i8).DeviceID
                ' The local device types follow the older service, so convert back by name.
                DeviceStatus(i8).DeviceType = [Enum].Parse(GetType(SMSXmlWebService7.enDeviceTypes), GetDeviceStatusResponses8(i8).DeviceType.ToString)
                DeviceStatus(i8).Status = New XML_Status(GetDeviceStatusResponses8(i8).Status.Length - 1) {}
                For s8 As Integer = 0 To GetDeviceStatusResponses8(i8).Status.Length - 1
                    DeviceStatus(i8).Status(s8) = New XML_Status
                    DeviceStatus(i8).Status(s8).StatusCode = GetDeviceStatusResponses8(i8).Status(s8).StatusCode
                    DeviceStatus(i8).Status(s8).StatusDescription = GetDeviceStatusResponses8(i8).Status(s8).StatusDescription
                    DeviceStatus(i8).Status(s8).StatusID = GetDeviceStatusResponses8(i8).Status(s8).StatusID
                Next

            Next

        End If
        Return DeviceStatus

    End Function

    Private Class DeviceStatusComparer7
        Implements IComparer(Of SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceStatus)

        Public Function Compare(x As SMSXmlWebService7.XML_DeviceStatus, y As SMSXmlWebService7.XML_DeviceStatus) As Integer Implements Generic.IComparer(Of SMSXmlWebService7.XML_DeviceStatus).Compare
            Return x.DeviceDescription.CompareTo(y.DeviceDescription)  '-1 if x before y, 0 if same, 1 if x after y
        End Function
    End Class

    Private Class DeviceStatusComparer8
        Implements IComparer(Of SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus)

        Public Function Compare(x As SMSXmlWebService8.XML_DeviceStatus, y As SMSXmlWebService8.XML_DeviceStatus) As Integer Implements Generic.IComparer(Of SMSXmlWebService8.XML_DeviceStatus).Compare
            Return x.DeviceDescription.CompareTo(y.DeviceDescription)  '-1 if x before y, 0 if same, 1 if x after y
        End Function
    End Class

    Private Function GetDeviceStatusAsync7(ByVal Server As String, ByVal Username As String, ByVal Password As String, ByVal DeviceStatusRequestDocument As SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceRequest) As EventWaitHandle
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        Dim G4TAPI7 As SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService = New SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService
        AddHandler G4TAPI7.QUARIRIAGetDeviceStatusCompleted, AddressOf GetDeviceStatusCompleted7
        Dim ManualResetEvent As New EventWaitHandle(False, EventResetMode.ManualReset)
        G4TAPI7.AddUserCredentials(Server, Username, Password)
        G4TAPI7.QUARIRIAGetDeviceStatusAsync(New SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceRequest() {DeviceStatusRequestDocument}, ManualResetEvent)
        Return ManualResetEvent

    End Function

    Private Function GetDeviceStatusAsync8(ByVal Server As String, ByVal Username As String, ByVal Password As String, ByVal DeviceStatusRequestDocument As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest) As EventWaitHandle

        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        Dim G4TAPI8 As SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient = New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient

        SetupClientConnection(G4TAPI8, Server, Username, Password)

        AddHandler G4TAPI8.QUARIRIAGetDeviceStatusCompleted, AddressOf GetDeviceStatusCompleted8
        Dim ManualResetEvent As New EventWaitHandle(False, EventResetMode.ManualReset)
        G4TAPI8.QUARIRIAGetDeviceStatusAsync(New SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest() {DeviceStatusRequestDocument}, ManualResetEvent)
        Return ManualResetEvent

    End Function

    Private Sub GetDeviceStatusCompleted7(sender As Object, e As SMS_Xml_Proxy.SMSXmlWebService7.QUARIRIAGetDeviceStatusCompletedEventArgs)

        Dim DeviceStatus7() As SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceStatus
        Try
            DeviceStatus7 = e.Result
        Catch ex As Exception
            ReDim DeviceStatus7(0)
            DeviceStatus7(0) = New SMS_Xml_Proxy.SMSXmlWebService7.XML_DeviceStatus
            DeviceStatus7(0).DeviceDescription = "ERROR"
            DeviceStatus7(0).DeviceType = SMS_Xml_Proxy.SMSXmlWebService7.enDeviceTypes.UNKNOWN_DEVICE
            DeviceStatus7(0).Status = New SMS_Xml_Proxy.SMSXmlWebService7.XML_Status(0) {}
            DeviceStatus7(0).Status(0) = New SMS_Xml_Proxy.SMSXmlWebService7.XML_Status
            DeviceStatus7(0).Status(0).StatusCode = "ERROR"
            DeviceStatus7(0).Status(0).StatusDescription = ex.InnerException.Message
        End Try

        SyncLock GetDeviceStatusResponsesLock7
            GetDeviceStatusResponses7.Add(DeviceStatus7(0))
        End SyncLock

        CType(e.UserState, EventWaitHandle).Set()

    End Sub

    Private Sub GetDeviceStatusCompleted8(sender As Object, e As SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetDeviceStatusCompletedEventArgs)

        Dim DeviceStatus8() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus
        Try
            DeviceStatus8 = e.Result
        Catch ex As Exception
            ReDim DeviceStatus8(0)
            DeviceStatus8(0) = New SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus
            DeviceStatus8(0).DeviceDescription = "ERROR"
            DeviceStatus8(0).DeviceType = SMS_Xml_Proxy.SMSXmlWebService8.enDeviceTypes.UNKNOWN_DEVICE
            DeviceStatus8(0).Status = New SMS_Xml_Proxy.SMSXmlWebService8.XML_Status(0) {}
            DeviceStatus8(0).Status(0) = New SMS_Xml_Proxy.SMSXmlWebService8.XML_Status
            DeviceStatus8(0).Status(0).StatusCode = "ERROR"
            DeviceStatus8(0).Status(0).StatusDescription = ex.InnerException.Message
        End Try

        SyncLock GetDeviceStatusResponsesLock8
            GetDeviceStatusResponses8.Add(DeviceStatus8(0))
        End SyncLock

        CloseClient(CType(sender, SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient))

        CType(e.UserState, EventWaitHandle).Set()

    End Sub

#End Region

#Region "       QUARIRIASendDeviceCommand"

    <WebMethod()>  _
    Public Sub QUARIRIASendDeviceCommand(ByVal Server As String, ByVal Username As String, ByVal Password As String, ByVal SendDeviceCommandRequestDocument() As XML_SendDeviceCommandRequest)

        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate

        If Server.ToLower.EndsWith(".asmx") Then
            Dim G4TAPI7 As New SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService
            Dim SendDeviceCommandRequestDocument7(SendDeviceCommandRequestDocument.Length - 1) As SMS_Xml_Proxy.SMSXmlWebService7.XML_SendDeviceCommandRequest
            For CommandNum As Integer = 0 To SendDeviceCommandRequestDocument.Length - 1
                SendDeviceCommandRequestDocument7(CommandNum) = New SMS_Xml_Proxy.SMSXmlWebService7.XML_SendDeviceCommandRequest
                SendDeviceCommandRequestDocument7(CommandNum).CommandCode = SendDeviceCommandRequestDocument(CommandNum).CommandCode
                SendDeviceCommandRequestDocument7(CommandNum).CommandType = SendDeviceCommandRequestDocument(CommandNum).CommandType
                SendDeviceCommandRequestDocument7(CommandNum).DeviceID = SendDeviceCommandRequestDocument(CommandNum).DeviceID
                SendDeviceCommandRequestDocument7(CommandNum).DeviceType = SendDeviceCommandRequestDocument(CommandNum).DeviceType
                SendDeviceCommandRequestDocument7(CommandNum).TailInfoOption = SendDeviceCommandRequestDocument(CommandNum).TailInfoOption
                SendDeviceCommandRequestDocument7(CommandNum).TailStructureNumber = SendDeviceCommandRequestDocument(CommandNum).TailStructureNumber
                SendDeviceCommandRequestDocument7(CommandNum).Value1 = SendDeviceCommandRequestDocument(CommandNum).Value1
                SendDeviceCommandRequestDocument7(CommandNum).Value2 = SendDeviceCommandRequestDocument(CommandNum).Value2
                G4TAPI7.AddUserCredentials(Server, Username, Password)
                G4TAPI7.QUARIRIASendDeviceCommand(New SMS_Xml_Proxy.SMSXmlWebService7.XML_SendDeviceCommandRequest() {SendDeviceCommandRequestDocument7(CommandNum)})
                If SendDeviceCommandRequestDocument(CommandNum).Delay <> 0 Then
                    Thread.Sleep(SendDeviceCommandRequestDocument(CommandNum).Delay)
                End If
            Next
        Else
            Dim G4TAPI8 As New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient

            SetupClientConnection(G4TAPI8, Server, Username, Password)

            Dim SendDeviceCommandRequestDocument8(SendDeviceCommandRequestDocument.Length - 1) As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest
            For CommandNum As Integer = 0 To SendDeviceCommandRequestDocument.Length - 1
                SendDeviceCommandRequestDocument8(CommandNum) = New SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest
                SendDeviceCommandRequestDocument8(CommandNum).CommandCode = SendDeviceCommandRequestDocument(CommandNum).CommandCode
                SendDeviceCommandRequestDocument8(CommandNum).CommandType = SendDeviceCommandRequestDocument(CommandNum).CommandType
                SendDeviceCommandRequestDocument8(CommandNum).DeviceID = SendDeviceCommandRequestDocument(CommandNum).DeviceID
                ' The local device types follow the older service, so convert by name.
                SendDeviceCommandRequestDocument8(CommandNum).DeviceType = [Enum].Parse(GetType(SMSXmlWebService8.enDeviceTypes), SendDeviceCommandRequestDocument(CommandNum).DeviceType.ToString)
                SendDeviceCommandRequestDocument8(CommandNum).TailInfoOption = SendDeviceCommandRequestDocument(CommandNum).TailInfoOption
                SendDeviceCommandRequestDocument8(CommandNum).TailStructureNumber = SendDeviceCommandRequestDocument(CommandNum).TailStructureNumber
                SendDeviceCommandRequestDocument8(CommandNum).Value1 = SendDeviceCommandRequestDocument(CommandNum).Value1
                SendDeviceCommandRequestDocument8(CommandNum).Value2 = SendDeviceCommandRequestDocument(CommandNum).Value2
                G4TAPI8.QUARIRIASendDeviceCommand(New SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest() {SendDeviceCommandRequestDocument8(CommandNum)})
                If SendDeviceCommandRequestDocument(CommandNum).Delay <> 0 Then
                    Thread.Sleep(SendDeviceCommandRequestDocument(CommandNum).Delay)
                End If
            Next
            CloseClient(G4TAPI8)
        End If

    End Sub

#End Region

#Region "       QUARIRIAClearOutstandingAlarm"

    <WebMethod()>  _
        Public Sub QUARIRIAClearOutstandingAlarm(ByVal Server As String, ByVal Username As String, ByVal Password As String, ByVal AlarmClearRequestDocument As XML_AlarmClearRequest, ByVal DegradedMode As Boolean)
        If DegradedMode Then

            'use QuaririaTxn Server to clear alarm
            Using SqlConnection As New SqlConnection(CommonDatabase.GetCnString(New Uri(Server).Host, "multimaxTxn", False, False, "", "", 15, False))
                Dim SqlCommandString As String = ""
                Dim SqlCommand As New SqlCommand("select * from AlarmHotListTable where TxnID = " & AlarmClearRequestDocument.AlarmID, SqlConnection)
                SqlConnection.Open()
                Using SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
                    If SqlDataReader.Read Then
                        'when an alarm is cleared, the reset flag is set to 1
                        If SqlDataReader("ResetFlag") AndAlso AlarmClearRequestDocument.AlarmAction = enAlarmAction.Clear Then
                            'delete the alarm from the AlarmHotListTable in QuaririaTxn
                            SqlCommandString = "delete from AlarmHotListTable where TxnID = " & AlarmClearRequestDocument.AlarmID
                        Else
                            'set the acknowledged flag in the AlarmHotListTable in QuaririaTxn
                            SqlCommandString = "update AlarmHotListTable set " &
                                " AckedFlag = 1," &
                                "AckedDateTime = '" & Now().ToString("yyyy-MM-ddTHH:mm:ss") & "'," &
                                "AckedUserName = @AckedUserName," &
                                "ProcessState = " & If(SqlDataReader("ResetFlag"), 3, 2)
                            If AlarmClearRequestDocument.Message <> "" Then
                                SqlCommandString = SqlCommandString &
                                ",CommentFlag = 1," &
                                "CommentText = @CommentText"
                            End If
                            SqlCommandString = SqlCommandString &
                                " where TxnID = " & AlarmClearRequestDocument.AlarmID
                        End If
                    End If
                End Using

                If SqlCommandString <> "" Then
                    SqlCommand.CommandText = SqlCommandString
                    SqlCommand.Parameters.AddWithValue("@AckedUserName", If(Username, ""))
                    SqlCommand.Parameters.AddWithValue("@CommentText", If(AlarmClearRequestDocument.Message, ""))
                    SqlCommand.ExecuteNonQuery()
                End If

            End Using

        Else
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate

            If Server.ToLower.EndsWith(".asmx") Then
                Dim G4TAPI7 As SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService = New SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService
                Dim AlarmClearRequestDocument7(0) As SMS_Xml_Proxy.SMSXmlWebService7.XML_AlarmClearRequest
                AlarmClearRequestDocument7(0) = New SMS_Xml_Proxy.SMSXmlWebService7.XML_AlarmClearRequest
                AlarmClearRequestDocument7(0).AlarmAction = AlarmClearRequestDocument.AlarmAction
                AlarmClearRequestDocument7(0).AlarmID = AlarmClearRequestDocument.AlarmID
                AlarmClearRequestDocument7(0).Message = AlarmClearRequestDocument.Message
                G4TAPI7.AddUserCredentials(Server, Username, Password)
                G4TAPI7.QUARIRIAClearOutstandingAlarm(AlarmClearRequestDocument7)
            Else
                Dim G4TAPI8 As SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient = New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient

                SetupClientConnection(G4TAPI8, Server, Username, Password)

                Dim AlarmClearRequestDocument8(0) As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest
                AlarmClearRequestDocument8(0) = New SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest
                AlarmClearRequestDocument8(0).AlarmAction = AlarmClearRequestDocument.AlarmAction
                AlarmClearRequestDocument8(0).AlarmID = AlarmClearRequestDocument.AlarmID
                AlarmClearRequestDocument8(0).Message = AlarmClearRequestDocument.Message
                G4TAPI8.QUARIRIAClearOutstandingAlarm(AlarmClearRequestDocument8)
                CloseClient(G4TAPI8)
            End If
        End If

    End Sub

#End Region

#Region "       QUARIRIAGetSystemParameters"

    <WebMethod()>  _
    Public Function QUARIRIAGetSystemParameters(ByVal Server As String, ByVal UserName As String, ByVal Password As String) As XML_SystemParameters
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        Dim SystemParameters As New XML_SystemParameters
        If Server.ToLower.EndsWith("asmx") Then

            Dim G4TAPI7 As SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService = New SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService
            G4TAPI7.AddUserCredentials(Server, "", "") ' no longer need to pass Username and Password, but parameters have to stay the same
            Dim Params7 As SMSXmlWebService7.XML_SystemParameters = G4TAPI7.QUARIRIAGetSystemParameters
            SystemParameters.CurrentDateAndTime = Params7.CurrentDateAndTime
            SystemParameters.DaylightSavingTimeZoneName = Params7.DaylightSavingTimeZoneName
            SystemParameters.IsDayLightSavingTime = Params7.IsDayLightSavingTime
            SystemParameters.StandardTimeZoneName = Params7.StandardTimeZoneName
            SystemParameters.SystemEndDate = Params7.SystemEndDate
            SystemParameters.SystemStartDate = Params7.SystemStartDate
            SystemParameters.UTC = Params7.UTC
            SystemParameters.UTCTimeOffsetMins = Params7.UTCTimeOffsetMins
        Else

            Dim G4TAPI8 As SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient = New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient

            SetupClientConnection(G4TAPI8, Server, UserName, Password)

            Dim Params8 As SMSXmlWebService8.XML_SystemParameters = G4TAPI8.QUARIRIAGetSystemParameters
            SystemParameters.CurrentDateAndTime = Params8.CurrentDateAndTime
            SystemParameters.DaylightSavingTimeZoneName = Params8.DaylightSavingTimeZoneName
            SystemParameters.IsDayLightSavingTime = Params8.IsDayLightSavingTime
            SystemParameters.StandardTimeZoneName = Params8.StandardTimeZoneName
            SystemParameters.SystemEndDate = Params8.SystemEndDate
            SystemParameters.SystemStartDate = Params8.SystemStartDate
            SystemParameters.UTC = Params8.UTC
            SystemParameters.UTCTimeOffsetMins = Params8.UTCTimeOffsetMins
            CloseClient(G4TAPI8)
        End If
        Return SystemParameters
    End Function

#End Region

#Region "       QUARIRIALogin"

    <WebMethod()>  _
    Public Function QUARIRIALogin(Server As String, UserName As String, Password As String) As Boolean

        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        Dim LoggedIn As Boolean

        If Server.ToLower.EndsWith("asmx") Then
            Dim G4TAPI7 As SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService = New SMS_Xml_Proxy.SMSXmlWebService7.smsXMLWebService
            G4TAPI7.AddUserCredentials(Server, UserName, Password)
            LoggedIn = G4TAPI7.QUARIRIALogin
        Else
            Dim G4TAPI8 As SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient = New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient

            SetupClientConnection(G4TAPI8, Server, UserName, Password)

            LoggedIn = G4TAPI8.QUARIRIALogin
            CloseClient(G4TAPI8)
        End If

        Return LoggedIn

    End Function
#End Region

#End Region

#Region "       PRIVATE METHODS"

    Private Sub SetupClientConnection(ByRef G4TAPI As SMSXmlWebService8.SMSXMLWebServiceClient, Server As String, Username As String, Password As String)

        Dim myBindings As WSHttpBinding = CType(G4TAPI.Endpoint.Binding, System.ServiceModel.WSHttpBinding)
        If New Uri(Server).Scheme = Uri.UriSchemeHttp Then myBindings.Security.Mode = SecurityMode.None
        Dim myEndpoint As EndpointIdentity = G4TAPI.Endpoint.Address.Identity
        Dim myHeaders(-1) As AddressHeader
        Dim myEndpointAddress As EndpointAddress = New System.ServiceModel.EndpointAddress(New Uri(Server), myEndpoint, myHeaders)

        G4TAPI.Abort()
        G4TAPI = New SMS_Xml_Proxy.SMSXmlWebService8.SMSXMLWebServiceClient(myBindings, myEndpointAddress)

        G4TAPI.ClientCredentials.UserName.UserName = Username
        G4TAPI.ClientCredentials.UserName.Password = Password
        G4TAPI.ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.ChainTrust

    End Sub

    Private Sub CloseClient(ByVal G4TAPI As SMSXmlWebService8.SMSXMLWebServiceClient)
        Try
            If G4TAPI.State = CommunicationState.Faulted Then
                G4TAPI.Abort()
            Else
                G4TAPI.Close()
            End If
        Catch ex As Exception
            G4TAPI.Abort()
        End Try
    End Sub

    Private Function ValidateServerCertificate(
            ByVal sender As Object,
            ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate,
            ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain,
            ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None

    End Function

#End Region

End Class
