' Declares the types that the new WCF client moves through DataContractSerializer: classes with
' explicit contract names and namespace, and plain enums. Because each DataContract names itself,
' a .NET class can be renamed without touching the XML. Each DataMember property name, however, is
' its element name and must match the server's. Members are matched in ordinal name order, and
' reply elements with no matching member are skipped, so the member-less classes still
' deserialize.
Imports System.Runtime.Serialization

Namespace SMSXmlWebService8

    ' Data contracts and enums of the new service generation that the client files use and no file
    ' holds. Members only where the proxy reads or writes them; the enums follow the proxy's own
    ' copies or the older generation (SMSXmlWebService7) where it shows the same type. Plain enums
    ' travel by member name.

    <DataContract(Name:="XML_SystemParameters", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_SystemParameters
        ''' <summary>
        ''' With no Order set, these go on the wire in ordinal name order, not declared order:
        ''' CurrentDateAndTime, DaylightSavingTimeZoneName, IsDayLightSavingTime,
        ''' StandardTimeZoneName, SystemEndDate, SystemStartDate, UTC, UTCTimeOffsetMins. A member
        ''' whose element is missing or out of order keeps its default, such as Date.MinValue or
        ''' False.
        ''' </summary>
        <DataMember()> Public Property SystemStartDate As Date
        <DataMember()> Public Property SystemEndDate As Date
        <DataMember()> Public Property StandardTimeZoneName As String
        <DataMember()> Public Property DaylightSavingTimeZoneName As String
        <DataMember()> Public Property CurrentDateAndTime As Date
        <DataMember()> Public Property IsDayLightSavingTime As Boolean
        <DataMember()> Public Property UTC As Date
        <DataMember()> Public Property UTCTimeOffsetMins As Double
    End Class

    <DataContract(Name:="XML_DataTitle", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_DataTitle
    End Class

    <DataContract(Name:="XML_DataTitleRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_DataTitleRequest
    End Class

    <DataContract(Name:="XML_TimeCode", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_TimeCode
    End Class

    <DataContract(Name:="XML_BadgeFormat", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_BadgeFormat
    End Class

    <DataContract(Name:="XML_AccessGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_AccessGroup
    End Class

    <DataContract(Name:="XML_ImportDataCardHolderDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_ImportDataCardHolderDocument
    End Class

    <DataContract(Name:="XML_ImportDataCardHolderStatusDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_ImportDataCardHolderStatusDocument
    End Class

    <DataContract(Name:="XML_ImportRecordRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_ImportRecordRequest
    End Class

    <DataContract(Name:="XML_CurrentAntiPassbackForCardHolder", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_CurrentAntiPassbackForCardHolder
    End Class

    <DataContract(Name:="XML_GetCurrentAntiPassbackZoneRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")> _
    Public Class XML_GetCurrentAntiPassbackZoneRequest
    End Class

    ' Every name of SMSXmlProxy.enDeviceTypes: the proxy converts between the two by name.
    Public Enum enDeviceTypes
        ''' <summary>
        ''' The numbers equal those of the older generation's enDeviceTypes, so casting an Integer
        ''' such as 5 gives READER_DEVICE here as there. UNKNOWN_DEVICE, at 0, is the default of an
        ''' unset field.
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

    Public Enum enCommandType
        ''' <summary>
        ''' ALL_COMMAND, at 0, is what an unset field of this type holds.
        ''' </summary>
        ALL_COMMAND = 0
        MANUAL_COMMAND = 1
        CONDITIONAL_COMMAND = 2
        SCHEDULED_COMMAND = 3
    End Enum

    Public Enum enAlarmAction
        ''' <summary>
        ''' Unnumbered members count from 0, so Acknowledge is 0 and the default for an unset field,
        ''' and Clear is 1.
        ''' </summary>
        Acknowledge
        Clear
    End Enum

    Public Enum enAlarmActionStatus
        ''' <summary>
        ''' Cleared is 2; inserting a member before it would change its number, though not its wire
        ''' name.
        ''' </summary>
        AcknowledgedRequiresReset
        Acknowledged
        Cleared
    End Enum

    Public Enum enAlarmActivtityCategory
        NotApplicable
        System100
    End Enum

    Public Enum enAlarmEventType
        ''' <summary>
        ''' The brackets let Event, a Visual Basic keyword, be a member name; the wire name is Event
        ''' without them.
        ''' </summary>
        [Event]
        Alarm
    End Enum

    Public Enum enAlarmMode
        DISABLED
        ALARM
        ''' <summary>
        ''' The same bracket rule applies: this member travels as EVENT.
        ''' </summary>
        [EVENT]
    End Enum

    Public Enum enActivitySearchMethod
        ''' <summary>
        ''' Position gives the numbers: SearchfromAlarmID is 0 and the default, IncludeAll is 2, and
        ''' SearchbyCardNumber is 12.
        ''' </summary>
        SearchfromAlarmID
        SearchfromDate
        IncludeAll
        SearchbyWho
        SearchbyWhat
        SearchbyWhere
        SearchbyWhen
        SearchbyAlarmID
        SearchbyDeviceType
        SearchbyAlarmEvent
        SearchbyClearedFlag
        SearchbyCardHolderID
        SearchbyCardNumber
    End Enum

    ' No caller reads a value of the enums below; one member each, the service holds the rest.
    Public Enum enAlarmSearchMethod
        ''' <summary>
        ''' Each enum below holds one member at 0, so an unset field sends it. A reply naming
        ''' another member fails to deserialize.
        ''' </summary>
        IncludeAll
    End Enum

    Public Enum enAlarmStatus
        Outstanding
    End Enum

    Public Enum enCardFormat
        Standard
    End Enum

    Public Enum enClearedFlagStatus
        NotCleared
    End Enum

    Public Enum enEditMode
        Add
    End Enum

    Public Enum enPCDoorControlAction
        Unlock
    End Enum

    Public Enum enSearchCardStatus
        All
    End Enum

    Public Enum enSearchMethod
        IncludeAll
    End Enum

    Public Enum enSortOrder
        Ascending
    End Enum

End Namespace
