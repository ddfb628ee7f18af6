' Stand-in for the access-control server's own data behind its SMS XML web service (users,
' devices and their statuses, outstanding alarms), shared by the stand-ins of both service
' generations (stubs/SMSServer7, stubs/SMSServer8). Loaded from sms-data.xml; changes stay in memory.
Imports System.Xml.Linq

Public Class SMSData

    Private ReadOnly Doc As XDocument

    Public Sub New(ByVal File As String)
        Doc = XDocument.Load(File)
    End Sub

    Public Function IsUser(ByVal Name As String, ByVal Password As String) As Boolean
        Return Doc.Root.Elements("user").Any(Function(u) u.@name = Name AndAlso u.@password = Password)
    End Function

    Public Function Device(ByVal DeviceType As String, ByVal DeviceID As Integer) As XElement
        Dim Found As XElement = Doc.Root.Elements("device").FirstOrDefault(Function(d) d.@type = DeviceType AndAlso CInt(d.@id) = DeviceID)
        If Found Is Nothing Then Throw New ArgumentException("No device " & DeviceType & " " & DeviceID)
        Return Found
    End Function

    ''' <summary>Fills a device status of either generation (late bound) from the device.</summary>
    Public Function DeviceStatus(Of TDevice As New, TStatus As New)(ByVal DeviceType As String, ByVal DeviceID As Integer) As TDevice
        Dim Result As Object = New TDevice
        SyncLock Doc
            Dim D As XElement = Device(DeviceType, DeviceID)
            Result.DeviceType = [Enum].Parse(Result.DeviceType.GetType, D.@type)
            Result.DeviceID = DeviceID
            Result.DeviceDescription = D.@description
            Result.Status = D.Elements("status").Select(Function(s)
                                                            Dim Status As Object = New TStatus
                                                            Status.StatusID = CInt(s.@id)
                                                            Status.StatusCode = s.@code
                                                            Status.StatusDescription = s.@description
                                                            Return CType(Status, TStatus)
                                                        End Function).ToArray
        End SyncLock
        Return Result
    End Function

    ''' <summary>Carries out a device's command: the status it names takes the new code.</summary>
    Public Sub SendCommand(ByVal DeviceType As String, ByVal DeviceID As Integer, ByVal CommandCode As Integer)
        SyncLock Doc
            Dim D As XElement = Device(DeviceType, DeviceID)
            Dim Command As XElement = D.Elements("command").FirstOrDefault(Function(c) CInt(c.@code) = CommandCode)
            If Command Is Nothing Then Throw New ArgumentException("Device " & DeviceID & " has no command " & CommandCode)
            Dim Status As XElement = D.Elements("status").First(Function(s) s.@id = Command.@status)
            Status.@code = Command.@newcode
            Status.@description = Command.@newdescription
        End SyncLock
    End Sub

    ''' <summary>
    ''' Acknowledges (Clear = False) or clears an outstanding alarm; a cleared alarm is removed.
    ''' Returns the enAlarmActionStatus name: Acknowledged, AcknowledgedRequiresReset or Cleared.
    ''' </summary>
    Public Function ClearAlarm(ByVal AlarmID As Integer, ByVal Clear As Boolean) As String
        SyncLock Doc
            Dim Alarm As XElement = Doc.Root.Elements("alarm").FirstOrDefault(Function(a) CInt(a.@id) = AlarmID)
            If Alarm Is Nothing Then Throw New ArgumentException("No outstanding alarm " & AlarmID)
            If Clear Then
                Alarm.Remove()
                Return "Cleared"
            End If
            Alarm.@acknowledged = "true"
            Return If(CBool(Alarm.@reset), "AcknowledgedRequiresReset", "Acknowledged")
        End SyncLock
    End Function

    ''' <summary>Fills system parameters of either generation from this machine's clock and time zone.</summary>
    Public Function SystemParameters(Of T As New)() As T
        Dim P As Object = New T
        Dim Now As Date = Date.Now
        P.SystemStartDate = Date.Parse(Doc.Root.@start, Globalization.CultureInfo.InvariantCulture)
        P.SystemEndDate = Date.Parse(Doc.Root.@end, Globalization.CultureInfo.InvariantCulture)
        P.StandardTimeZoneName = TimeZoneInfo.Local.StandardName
        P.DaylightSavingTimeZoneName = TimeZoneInfo.Local.DaylightName
        P.CurrentDateAndTime = Now
        P.IsDayLightSavingTime = TimeZoneInfo.Local.IsDaylightSavingTime(Now)
        P.UTC = Now.ToUniversalTime
        P.UTCTimeOffsetMins = TimeZoneInfo.Local.GetUtcOffset(Now).TotalMinutes
        Return P
    End Function

End Class
