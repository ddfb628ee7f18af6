' Declares the XML shapes that the older SOAP client sends and receives: request and reply
' classes, and the enums they carry. smsXMLWebService passes these to Invoke. There XmlSerializer
' maps each public property to a child element of the same name, in the namespace set by XmlType.
' Renaming a property, class or enum member therefore changes the XML, while an enum member's
' number never reaches the wire. Reply elements with no matching property are skipped, so the
' empty classes can still be read.
Imports System.Xml.Serialization

Namespace SMSXmlWebService7

    ' Data classes and enums of the older service generation that the client files use and no file
    ' holds, shaped like their SMSXmlWebService8 counterparts. Members only where the proxy reads
    ' or writes them. XmlSerializer writes the members in declaration order.

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_DeviceRequest
        ''' <summary>
        ''' DeviceType is written as a member name, e.g. DOOR_DEVICE rather than 1. An Integer cast
        ''' to this enum that matches no member makes serialization throw.
        ''' </summary>
        Public Property DeviceType As enDeviceTypes
        ''' <summary>
        ''' A value-typed member is always written, so an unset DeviceID goes out as 0.
        ''' </summary>
        Public Property DeviceID As Integer
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_Status
        Public Property StatusID As Integer
        ''' <summary>
        ''' Reference-typed members left Nothing are omitted when writing, and they stay Nothing
        ''' when a reply lacks their element.
        ''' </summary>
        Public Property StatusCode As String
        Public Property StatusDescription As String
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_DeviceStatus
        Public Property DeviceType As enDeviceTypes
        Public Property DeviceID As Integer
        Public Property DeviceDescription As String
        ''' <summary>
        ''' XmlElement writes each array item as a sibling Status element directly inside
        ''' XML_DeviceStatus. Without it, XmlSerializer would expect one Status wrapper holding
        ''' XML_Status children.
        ''' </summary>
        <XmlElement("Status")> _
        Public Property Status As XML_Status()
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_SendDeviceCommandRequest
        ''' <summary>
        ''' Every value-typed member is always sent. A request that sets only DeviceType =
        ''' DOOR_DEVICE and DeviceID = 5 therefore also carries CommandType ALL_COMMAND, CommandCode
        ''' 0, TailStructureNumber 0 and Value1 0; only the two strings drop out when Nothing.
        ''' </summary>
        Public Property DeviceType As enDeviceTypes
        Public Property DeviceID As Integer
        Public Property CommandType As enCommandType
        Public Property CommandCode As Integer
        Public Property TailStructureNumber As Integer
        Public Property TailInfoOption As String
        Public Property Value1 As Integer
        Public Property Value2 As String
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_AlarmClearRequest
        Public Property AlarmID As Integer
        Public Property Message As String
        Public Property AlarmAction As enAlarmAction
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_AlarmStatus
        Public Property AlarmID As Integer
        Public Property AlarmActionStatus As enAlarmActionStatus
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_SystemParameters
        ''' <summary>
        ''' A Date whose element is missing from the reply stays Date.MinValue, since a value type
        ''' has no Nothing.
        ''' </summary>
        Public Property SystemStartDate As Date
        Public Property SystemEndDate As Date
        Public Property StandardTimeZoneName As String
        Public Property DaylightSavingTimeZoneName As String
        Public Property CurrentDateAndTime As Date
        Public Property IsDayLightSavingTime As Boolean
        Public Property UTC As Date
        Public Property UTCTimeOffsetMins As Double
    End Class

    ' Results of calls the proxy does not make: no member is read.
    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_Alarm
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_CardHolder
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_Device
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_DeviceCommand
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_Version
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_DeviceAlarmDef
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_AlarmActivityCategory
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_Activity
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_LastReaderUsedForCardHolder
    End Class

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Class XML_CardTransaction
    End Class

    ' The proxy's own enDeviceTypes and enCommandType follow these.
    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enDeviceTypes
        ''' <summary>
        ''' The numbers match the other generation's enDeviceTypes member for member, e.g.
        ''' READER_DEVICE 5 and PREDEFINED_COMMAND_DEVICE 1003, so a numeric cast and a by-name
        ''' conversion pick the same member. UNKNOWN_DEVICE, at 0, is what an unset field holds.
        ''' </summary>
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

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enCommandType
        ''' <summary>
        ''' ALL_COMMAND, at 0, is the value of any unset CommandType.
        ''' </summary>
        ALL_COMMAND = 0
        MANUAL_COMMAND = 1
        CONDITIONAL_COMMAND = 2
        SCHEDULED_COMMAND = 3
    End Enum

    ' No caller reads a value of the enums below; one member each, the service holds the rest.
    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enAlarmSearchMethod
        ''' <summary>
        ''' Each of these enums has a single member, so an unset field writes that member. A reply
        ''' naming any other member makes XmlSerializer throw while reading.
        ''' </summary>
        IncludeAll
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enAlarmStatus
        Outstanding
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enCardFormat
        Standard
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enSearchCardStatus
        All
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enSearchMethod
        IncludeAll
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enFieldType
        Text
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enCategoryType
        Personal
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enImportRecordRequest
        Add
    End Enum

    <XmlType([Namespace]:="http://QUARIRIA.com")> _
    Public Enum enImportRecordResult
        Success
    End Enum

End Namespace
