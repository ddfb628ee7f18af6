' Helpers for an access-control server's SQL databases, reached by server name through
' CommonDatabase.GetCnString: code enums, a card-access check, transaction logging, lookups,
' magstripe decoding, threat-level data and number allocation. DoesCardHaveAccess chains
' GetCardStatus, a threat-level demotion, a reader-assignment query and a time-code query, each
' later step running only while the result is still Active. Logging goes either straight to a
' thread-pool insert (LogAMAG) or into one of two shared queues that LogAMAGBatchProcess later
' writes in bulk, while module flags mark a flush in progress so LogAMAGBatch can hand new items
' to a pool thread instead of blocking on the queue's lock. The first flush probes the import
' table's columns and the server version into module fields that every later flush reuses. GetARN
' reads ARNPrefix, which keeps 888 until GetSymmetryPreferences loads it, and GetThreatLevel uses
' the ThreatLevels cache once GetThreatLevels has filled it.
Imports System.Text
Imports System.Threading

Public Module AMAGAddon2

    Public Const SMSReaderGUID As String = "{EC55E494-C6D4-4981-904C-154D4132246A}"
    Public Const SMSReaderGroupGUID As String = "{0372CE03-A3D3-4A41-B0EF-7A5F7FA722C2}"
    Public Const SMSAuxOutputGUID As String = "{E4511BF5-4C8D-4203-AA9B-E2C513138B19}"
    Public Const SMSAuxOutputGroupGUID As String = "{1B42B1E4-DF98-4CC2-BFAC-8B883EABECAD}"
    Public Const SMSMonitorPointGUID As String = "{C9B4330D-CD21-4FBE-B16B-F9E761127CC8}"
    Public Const SMSMonitorPointGroupGUID As String = "{B1804765-336B-486E-9725-9163AF4FD3D6}"
    Public Const SMSPredefinedCommandGUID As String = "{07F102C3-B733-45FA-88F2-2BA05C504629}"
    Public Const DefaultPIN As String = "18467004"

    ''' <summary>
    ''' One log record as it travels from LogAMAG or LogAMAGBatch to the database. Being a
    ''' Structure, it is copied into the queue list and into each For Each loop variable, so the
    ''' padding and DeviceType defaulting done in LogAMAGBatchProcess change only the copy being
    ''' written, never the queued item. LogAMAGBatch leaves AMAGServer, DeviceType and CustomerCode
    ''' at their defaults; LogAMAG fills only AMAGServer through CompanyID.
    ''' </summary>
    Public Structure LogAMAGStruct

        Dim AMAGServer As String
        Dim Alarm As Boolean
        Dim AlarmPriority As Integer
        ''' <summary>
        ''' Colour name as a string; both import-table inserts convert it with Common.ColorToBGR,
        ''' while the stored-procedure path sends a fixed 0 colour instead.
        ''' </summary>
        Dim AlarmColor As String
        Dim What As String
        Dim Where As String
        Dim [When] As DateTime
        Dim FirstName As String
        Dim LastName As String
        Dim CompanyID As Integer
        Dim DeviceID As Integer
        Dim DeviceType As Integer
        Dim ResponseMnemonic As ResponseMnemonics
        Dim CardNumber As Integer
        Dim CustomerCode As Integer
        Dim CardID As Integer
        Dim EmployeeNumber As String
        Dim CompanyName As String
        ''' <summary>
        ''' Decides which pass of LogAMAGBatchProcess runs: any True item in a queue enables the
        ''' stored-procedure pass, any False item enables the import-table pass, and each pass that
        ''' runs then writes every item in the queue.
        ''' </summary>
        Dim ProcessDirectSP As Boolean
        ''' <summary>
        ''' Read only by the stored-procedure pass, and only after a non-zero transaction ID comes
        ''' back; keys PersonalData1 to PersonalData50 are sent, other keys are ignored.
        ''' </summary>
        Dim AdditionalInfo As Dictionary(Of String, String)

    End Structure

    ''' <summary>
    ''' Display names keyed by numeric product ID. Several IDs map to the same name, so looking an
    ''' ID up by name is not one-to-one.
    ''' </summary>
    Public SMSProductIDs As New Dictionary(Of Integer, String) From {
        {17000, "Symmetry Professional"},
        {17001, "multiMAX Professional"},
        {17002, "multiMAX - Global"},
        {17003, "Niscayah Security Manager - Professional"},
        {17004, "Niscayah Security Manager - Enterprise"},
        {17005, "Niscayah Security Manager - Global"},
        {17006, "Symmetry Global"},
        {17007, "multiMAX Global"},
        {17008, "AMAG 350 Access Control System"},
        {17009, "AMAG 425 Access Control System"},
        {17010, "AMAG 450 Access Control System"},
        {17011, "AMAG 475 Access Control System"},
        {17012, "AMAG 525 Access Control System"},
        {17013, "multiMAX 350 Access Control System"},
        {17014, "multiMAX 425 Access Control System"},
        {17015, "multiMAX 450 Access Control System"},
        {17016, "multiMAX 475 Access Control System"},
        {17017, "multiMAX 525 Access Control System"},
        {17018, "multiMAX - Professional"},
        {17019, "multiMAX - Enterprise"},
        {17020, "Symmetry Enterprise"},
        {17021, "multiMAX Enterprise"},
        {17022, "GCS Security Management - Business"},
        {17023, "Securiton Access Pro - Professional"},
        {17024, "Symmetry Business"},
        {17025, "Niscayah Security Manager - Business"},
        {17026, "multiMAX - Business"},
        {17027, "multiMAX Business"},
        {17035, "Security Management System - Professional"},
        {17036, "Securiton Access Pro - Business"},
        {17037, "Securiton Access Pro - Global"},
        {17038, "Securiton Access Pro - Enterprise"},
        {17039, "Symmetry Business"},
        {17043, "Symmetry Business"},
        {17044, "Symmetry Professional"},
        {17045, "Symmetry Enterprise"},
        {17046, "Symmetry Global"},
        {17047, "Symmetry Video Management System"},
        {17048, "Visualizer Business"},
        {17049, "Visualizer Enterprise"},
        {17050, "Visualizer Global"},
        {17051, "Visualizer Professional"},
        {17052, "One Facility Plus Business"},
        {17053, "One Facility Plus Enterprise"},
        {17054, "One Facility Plus Global"},
        {17055, "One Facility Plus Professional"}
        }

    ''' <summary>
    ''' Colours for threat levels 1 to 5, built from red, green and blue components with full
    ''' opacity; ThreatLevelColorsReadable holds a separate set of named colours for the same
    ''' levels.
    ''' </summary>
    Public SMSThreatLevel1Color As Color = Color.FromArgb(94, 219, 94)
    Public SMSThreatLevel2Color As Color = Color.FromArgb(77, 159, 225)
    Public SMSThreatLevel3Color As Color = Color.FromArgb(255, 204, 0)
    Public SMSThreatLevel4Color As Color = Color.FromArgb(255, 153, 51)
    Public SMSThreatLevel5Color As Color = Color.FromArgb(255, 51, 0)
    ''' <summary>
    ''' Month/day/year with a 24-hour clock, so a time of 2:05 PM renders as 14:05.
    ''' </summary>
    Public SMSDateFormat As String = "MM/dd/yyyy HH:mm"

    ''' <summary>
    ''' Numeric command codes. AuxiliaryOutput_ReturnToSchedule and MonitorPoint_ReturnToSchedule
    ''' share one value, so converting that value back to a name cannot tell the two apart.
    ''' </summary>
    Public Enum SMSCommandMnemonics
        Reader_GrantAccess = &H4761
        Reader_LockDoor = &H4C64
        Reader_UnlockDoor = &H5564
        AuxiliaryOutput_OutputOn = &H4F6E
        AuxiliaryOutput_OutputOff = &H4F66
        AuxiliaryOutput_OutputPulse = &H4F70
        AuxiliaryOutput_ReturnToSchedule = &H2A
        MonitorPoint_DisableMonitorPoint = &H4470
        MonitorPoint_EnableMonitorPoint = &H4570
        MonitorPoint_ReturnToSchedule = &H2A
        Card_Only = &H436D
        Card_Plus_PIN = &H4370
        PredefinedCommand_Activate = &H4371
        Disable_Fingerprint_Mode = &H4666
        Single_Fingerprint_Mode = &H466F
        Two_Fingerprints_Mode = &H4674
        Keycard_Mode_Off = &H4B66
        Keycard_Mode_On = &H4B6E
    End Enum

    ''' <summary>
    ''' Several members share a value (the two output on/off members, the two monitor-point
    ''' members), so they cannot be told apart once converted to a number.
    ''' </summary>
    Public Enum SMSTailStructures

        AuxiliaryOutput_OutputOn = 2
        AuxiliaryOutput_OutputOff = 2
        AuxiliaryOutput_OutputPulse = 5
        MonitorPoint_DisableMonitorPoint = 3
        MonitorPoint_EnableMonitorPoint = 3

    End Enum

    ''' <summary>
    ''' Device type codes: most are small hex values, a few group kinds use 0 to 3, and command-like
    ''' devices use 1000 to 1003. READER_DEVICE is the type LogAMAGBatchProcess assumes for a record
    ''' that has a DeviceID but no DeviceType.
    ''' </summary>
    Public Enum SMSenDeviceTypes
        ACCESS_CODE_DEVICE = 1000
        ANCILLARY_DEVICE = &H41
        AUXILIARY_OUTPUT = &H4F
        AUXOUTPUT_GROUP_DEVICE = &H61
        CAMERA_DEVICE = &H43
        CAMERA_DV_DEVICE = &H5D
        CLIENT = &H5F
        CONTROL_INPUT_DEVICE = &H46
        CONTROL_INTERCOM_DEVICE = &H47
        CONTROL_OUTPUT_DEVICE = &H45
        DCU_DEVICE = &H44
        DMP_NODE_DEVICE = &H5A
        DMP_TXION_DEVICE = &H51
        DOOR_DEVICE = &H42
        DV_DEVICE = &H55
        FLOOR_DEVICE = &H69
        FLOOR_GROUP = 1
        FLOOR_GROUP_DEVICE = &H66
        FLOOR_GROUP_DEVICE64 = &H67
        MONITORPNTDIALOUT = &H4B
        MONITORPOINT_DEVICE = &H4D
        MONITOR_DEVICE = &H49
        MONITOR_GROUP_DEVICE = &H6D
        NODE_DEVICE = &H4E
        OUTPUTRELAYX_DEVICE = &H58
        OUTPUTRELAYY_DEVICE = &H59
        PASSBACK_DEVICE = &H50
        PREDEFINED_COMMAND_DEVICE = 1003
        READER_DEVICE = &H52
        READER_GROUP = 0
        READER_GROUP_DEVICE = &H72
        READERALMSDIALOUT = &H4A
        RELAY_GROUP = 3
        RELAY_READER_GROUP = 2
        SCHEDULED_COMMAND_DEVICE = 1001
        SERVER = &H65
        SWITCH_ALARM_DEVICE = &H53
        SWITCH_VIDEO_DEVICE = &H56
        SYSTEM_DEVICE = &H48
        THREAT_LEVEL_PREDEFINED_COMMAND_DEVICE = 112
        TRIGGER_COMMAND_DEVICE = 1002
        UNUSED_SWITCHER_COMMAND_TABLE = &H4C
        WORKSTATION_DEVICE = &H57
    End Enum

    ''' <summary>
    ''' Card and reader outcomes. Zero and the negative values are states worked out by
    ''' GetCardStatus and DoesCardHaveAccess, the positive ones are response codes. Unknown being 0
    ''' matters: it is the value of a fresh variable, which GetCardStatus treats as not yet decided.
    ''' </summary>
    Public Enum ResponseMnemonics
        Unknown = 0
        Active = -1
        [Stop] = -2
        Pending = -3
        Forced_Inactive = -4
        Invalid_Due_to_Threat_Level = -5
        Granted_Access = &H4356
        At_Wrong_Time = &H4354
        At_Wrong_Door = &H4357
        Card_Expired = &H4578
        Inactive = &H436E
        Unknown_Card = &H4355
        Wrong_Hand_Template = &H4348
        Unknown_Fingerprint = &H4359
        Cardwatch = &H4377
        Wrong_Issue_Number = &H4349
        Card_Lost = &H434C
        Wrong_PIN = &H4350
    End Enum

    ''' <summary>
    ''' Visitor states; the values are not contiguous, with Stop at 5.
    ''' </summary>
    Public Enum VisitorStatusEnum
        Pending = 0
        Active = 1
        Closed = 2
        [Stop] = 5
    End Enum

    ''' <summary>
    ''' Maps a card's flags and validity window to one status, where the first rule that applies
    ''' wins: Stop, Lost, expired, not yet active, Inactive, Active. Dates are compared with the
    ''' local clock (Now). Example: Inactive False, Lost True and an InactiveDateTime already past
    ''' give Card_Expired, since Lost only counts for an inactive card and expiry is checked before
    ''' the active flag.
    ''' </summary>
    Public Function GetCardStatus(ByVal IndividualForcedInactive As Boolean, ByVal Inactive As Boolean, ByVal StopBadge As Boolean,
                                  ByVal Lost As Boolean, ByVal InactiveDateTime As DateTime, ByVal ActiveDateTime As DateTime) As ResponseMnemonics

        ' A card forced inactive on its own is handled exactly like an inactive card in every rule
        ' below.
        If IndividualForcedInactive Then Inactive = True

        ' Result starts at Unknown (0); every following line tests that it is still Unknown, which
        ' is how the order of the lines becomes the priority of the rules.
        Dim Result As ResponseMnemonics
        If Inactive AndAlso StopBadge Then Result = ResponseMnemonics.Stop
        If Result = ResponseMnemonics.Unknown AndAlso Inactive AndAlso Lost Then Result = ResponseMnemonics.Card_Lost
        If Result = ResponseMnemonics.Unknown AndAlso Now > InactiveDateTime Then Result = ResponseMnemonics.Card_Expired
        If Result = ResponseMnemonics.Unknown AndAlso Now < ActiveDateTime Then Result = ResponseMnemonics.Pending
        If Result = ResponseMnemonics.Unknown AndAlso Inactive Then Result = ResponseMnemonics.Inactive
        ' The last two rules cover both values of Inactive, so the result is never Unknown.
        If Result = ResponseMnemonics.Unknown AndAlso Not Inactive Then Result = ResponseMnemonics.Active
        Return Result

    End Function

    ''' <summary>
    ''' Decides whether a card (CardID) or a badge format (CardID 0 with BadgeFormatID and a
    ''' caller-supplied ResponseMnemonic) may use a reader at Date_. The status comes first, threat
    ''' level may then demote Active to Inactive, and only an Active result goes on to the
    ''' assignment query and the time-code check. InactiveDueToThreatLevel is only ever set to True
    ''' here, so the caller must pass it in as False. With ReaderID 0 no door or time check runs and
    ''' the status is returned as is.
    ''' </summary>
    Public Function DoesCardHaveAccess(ByVal Server As String, ByVal CardID As Integer, ByVal ReaderID As Integer, ByVal Date_ As DateTime,
                                       Optional ByVal BadgeFormatID As Integer = 0,
                                       Optional ByVal ResponseMnemonic As ResponseMnemonics = ResponseMnemonics.Unknown,
                                       Optional ByVal ThreatLevel As Integer = 0,
                                       Optional ByVal CardInfoID As Integer = 0,
                                       Optional ByVal DeactivateAtThreatLevel As Integer = 0,
                                       Optional ByRef InactiveDueToThreatLevel As Boolean = False,
                                       Optional ByVal SkipTimeCodeCheck As Boolean = False,
                                       Optional ByVal LogicalAccessCodeNames As List(Of String) = Nothing) As ResponseMnemonics

        ' Opened before the Try and closed in its Finally, so every exit, including the early
        ' At_Wrong_Door return for an empty name list, releases it.
        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
        Dim cm As New SqlClient.SqlCommand("", cn)
        Dim Rdr As SqlClient.SqlDataReader

        ' %TimeCodeID% is replaced with the time code of the access row that was found; each
        ' returned row is one period on one weekday, with StartTime and StopTime in minutes since
        ' midnight as the comparison below uses them.
        Dim TimeCodeQuery As String = "SELECT        TimePeriodUsedTable.DayOfWeek, TimePeriodXRTable.StartTime, TimePeriodXRTable.StopTime " &
            "FROM            TimePeriodUsedTable INNER JOIN TimePeriodXRTable ON TimePeriodUsedTable.TimePeriodID = TimePeriodXRTable.TimePeriodID " &
            "WHERE     (TimePeriodUsedTable.TimeCodeID = %TimeCodeID%)"

        ' Four routes from a card to a reader, merged with UNION: a direct reader assignment, a
        ' reader-group assignment, an access group holding the reader, and an access group holding
        ' a reader group. The @@ tokens are replaced in the text before execution and then
        ' assigned to the T-SQL variables. UNION drops duplicate TimeCodeID/IsValid pairs.
        Dim CardAccessQuery As String = "DECLARE @ReaderID INT DECLARE @CardID INT  SET @ReaderID = @@ReaderID SET @CardID = @@CardID " &
            " SELECT " & vbTab & "CardHolderReaderXrTable.TimeCodeID " & vbTab & ",CardHolderAccessXrTable.IsValid" &
            " FROM CardHolderAccessXrTable INNER JOIN CardHolderReaderXrTable ON CardHolderAccessXrTable.CardHolderAccessXrID = CardHolderReaderXrTable.CardHolderAccessXrID" &
            " INNER JOIN ReaderTable ON CardHolderReaderXrTable.ReaderID = ReaderTable.ReaderID" &
            " INNER JOIN CardInfoTable ON CardHolderAccessXrTable.CardID = CardInfoTable.CardID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (CardInfoTable.CardID = @CardID) " &
            " UNION " &
            " SELECT " & vbTab & "CardHolderReaderGroupXrTable.TimeCodeID " & vbTab & ",CardHolderAccessXrTable.IsValid" &
            " FROM ReaderGroupXrTable INNER JOIN ReaderTable ON ReaderGroupXrTable.ReaderID = ReaderTable.ReaderID" &
            " INNER JOIN CardHolderAccessXrTable INNER JOIN CardHolderReaderGroupXrTable ON CardHolderAccessXrTable.CardHolderAccessXrID = CardHolderReaderGroupXrTable.CardHolderAccessXrID" &
            " INNER JOIN CardInfoTable ON CardHolderAccessXrTable.CardID = CardInfoTable.CardID ON ReaderGroupXrTable.ReaderGroupID = CardHolderReaderGroupXrTable.ReaderGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (CardInfoTable.CardID = @CardID) " &
            " UNION " &
            " SELECT " & vbTab & "AccessGroupReaderXrTable.TimeCodeID " & vbTab & ",CardHolderAccessXrTable.IsValid" &
            " FROM CardHolderAccessXrTable INNER JOIN CardHolderAccessGroupXrTable ON CardHolderAccessXrTable.CardHolderAccessXrID = CardHolderAccessGroupXrTable.CardHolderAccessXrID" &
            " INNER JOIN CardInfoTable ON CardHolderAccessXrTable.CardID = CardInfoTable.CardID" &
            " INNER JOIN ReaderTable INNER JOIN AccessGroupReaderXrTable ON ReaderTable.ReaderID = AccessGroupReaderXrTable.ReaderID ON CardHolderAccessGroupXrTable.AccessGroupID = AccessGroupReaderXrTable.AccessGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (CardInfoTable.CardID = @CardID) " &
            " UNION " &
            " SELECT " & vbTab & "AccessGroupReaderGroupXrTable.TimeCodeID " & vbTab & ",CardHolderAccessXrTable.IsValid" &
            " FROM ReaderTable INNER JOIN ReaderGroupXrTable ON ReaderTable.ReaderID = ReaderGroupXrTable.ReaderID" &
            " INNER JOIN CardHolderAccessXrTable INNER JOIN CardHolderAccessGroupXrTable ON CardHolderAccessXrTable.CardHolderAccessXrID = CardHolderAccessGroupXrTable.CardHolderAccessXrID" &
            " INNER JOIN CardInfoTable ON CardHolderAccessXrTable.CardID = CardInfoTable.CardID" &
            " INNER JOIN AccessGroupReaderGroupXrTable ON CardHolderAccessGroupXrTable.AccessGroupID = AccessGroupReaderGroupXrTable.AccessGroupID ON ReaderGroupXrTable.ReaderGroupID = AccessGroupReaderGroupXrTable.ReaderGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (CardInfoTable.CardID = @CardID) "

        ' The same four routes for a badge format instead of a card, returning the enable and
        ' validity flags, the threat-level window and the time code of each route.
        Dim BadgeAccessQuery As String = "DECLARE @ReaderID INT DECLARE @BadgeFormatID INT  SET @ReaderID = @@ReaderID SET @BadgeFormatID = @@BadgeFormatID " &
            " SELECT BadgeAccessXrTable.IsEnabled, BadgeAccessXrTable.IsValid, BadgeAccessXrTable.ActivateAtThreatLevel, BadgeAccessXrTable.DeactivateAtThreatLevel, " &
            " BadgeReaderXrTable.TimeCodeID" &
            " FROM BadgeAccessXrTable INNER JOIN BadgeReaderXrTable ON BadgeAccessXrTable.BadgeAccessXrID = BadgeReaderXrTable.BadgeAccessXrID" &
            " INNER JOIN ReaderTable ON BadgeReaderXrTable.ReaderID = ReaderTable.ReaderID" &
            " INNER JOIN BadgeFormatTable ON BadgeAccessXrTable.BadgeFormatID = BadgeFormatTable.BadgeFormatID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (BadgeFormatTable.BadgeFormatID = @BadgeFormatID) " &
            " UNION " &
            " SELECT BadgeAccessXrTable.IsEnabled, BadgeAccessXrTable.IsValid, BadgeAccessXrTable.ActivateAtThreatLevel, BadgeAccessXrTable.DeactivateAtThreatLevel, " &
            " BadgeReaderGroupXrTable.TimeCodeID" &
            " FROM ReaderGroupXrTable INNER JOIN ReaderTable ON ReaderGroupXrTable.ReaderID = ReaderTable.ReaderID" &
            " INNER JOIN BadgeAccessXrTable INNER JOIN BadgeReaderGroupXrTable ON BadgeAccessXrTable.BadgeAccessXrID = BadgeReaderGroupXrTable.BadgeAccessXrID" &
            " INNER JOIN BadgeFormatTable ON BadgeAccessXrTable.BadgeFormatID = BadgeFormatTable.BadgeFormatID ON ReaderGroupXrTable.ReaderGroupID = BadgeReaderGroupXrTable.ReaderGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (BadgeFormatTable.BadgeFormatID = @BadgeFormatID) " &
            " UNION " &
            " SELECT BadgeAccessXrTable.IsEnabled, BadgeAccessXrTable.IsValid, BadgeAccessXrTable.ActivateAtThreatLevel, BadgeAccessXrTable.DeactivateAtThreatLevel," &
            " AccessGroupReaderXrTable.TimeCodeID" &
            " FROM BadgeAccessXrTable INNER JOIN BadgeAccessGroupXrTable ON BadgeAccessXrTable.BadgeAccessXrID = BadgeAccessGroupXrTable.BadgeAccessXrID" &
            " INNER JOIN BadgeFormatTable ON BadgeAccessXrTable.BadgeFormatID = BadgeFormatTable.BadgeFormatID" &
            " INNER JOIN ReaderTable INNER JOIN AccessGroupReaderXrTable ON ReaderTable.ReaderID = AccessGroupReaderXrTable.ReaderID ON BadgeAccessGroupXrTable.AccessGroupID = AccessGroupReaderXrTable.AccessGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (BadgeFormatTable.BadgeFormatID = @BadgeFormatID) " &
            " UNION " &
            " SELECT BadgeAccessXrTable.IsEnabled, BadgeAccessXrTable.IsValid, BadgeAccessXrTable.ActivateAtThreatLevel, BadgeAccessXrTable.DeactivateAtThreatLevel," &
            " " & vbTab & "AccessGroupReaderGroupXrTable.TimeCodeID" &
            " FROM ReaderTable INNER JOIN ReaderGroupXrTable ON ReaderTable.ReaderID = ReaderGroupXrTable.ReaderID" &
            " INNER JOIN BadgeAccessXrTable INNER JOIN BadgeAccessGroupXrTable ON BadgeAccessXrTable.BadgeAccessXrID = BadgeAccessGroupXrTable.BadgeAccessXrID" &
            " INNER JOIN BadgeFormatTable ON BadgeAccessXrTable.BadgeFormatID = BadgeFormatTable.BadgeFormatID" &
            " INNER JOIN AccessGroupReaderGroupXrTable ON BadgeAccessGroupXrTable.AccessGroupID = AccessGroupReaderGroupXrTable.AccessGroupID ON ReaderGroupXrTable.ReaderGroupID = AccessGroupReaderGroupXrTable.ReaderGroupID" &
            " WHERE (ReaderTable.ReaderID = @ReaderID) " & vbTab & "AND (BadgeFormatTable.BadgeFormatID = @BadgeFormatID)"

        ' Logical-access variant: finds, by name, access groups that reach the reader directly or
        ' through a reader group; @@AccessGroupNames is replaced with the escaped name list and
        ' @@ReaderID with the reader.
        Dim LogicalAccessQuery As String = "SELECT        AccessGroupReaderXrTable.ReaderID, AccessGroupTable.AccessGroupName, AccessGroupReaderXrTable.TimeCodeID " &
            "FROM            AccessGroupTable INNER JOIN                          AccessGroupReaderXrTable ON AccessGroupTable.AccessGroupID = AccessGroupReaderXrTable.AccessGroupID " &
            "Where AccessGroupName in (@@AccessGroupNames) and ReaderID = @@ReaderID " &
            " union " &
            " SELECT        ReaderGroupXrTable.ReaderID, AccessGroupTable.AccessGroupName, AccessGroupReaderGroupXrTable.TimeCodeID " &
            "FROM            AccessGroupTable INNER JOIN                          AccessGroupReaderGroupXrTable ON AccessGroupTable.AccessGroupID = AccessGroupReaderGroupXrTable.AccessGroupID " &
            "INNER JOIN                          ReaderGroupXrTable ON AccessGroupReaderGroupXrTable.ReaderGroupID = ReaderGroupXrTable.ReaderGroupID " &
            " Where AccessGroupName in (@@AccessGroupNames) and ReaderID = @@ReaderID"

        cn.Open()
        Try

            Dim Result As ResponseMnemonics

            ' A non-zero CardID reads the card's own status; otherwise the caller's
            ' ResponseMnemonic stands in for it, which is how badge formats are checked.
            If CardID <> 0 Then
                If CardInfoID = 0 Then
                    cm.CommandText = "select CardInfoID from CardInfoTable where CardID = " & CardID
                    ' When no card row matches, ExecuteScalar returns Nothing, which converts to
                    ' 0, so the next query finds no row and the result becomes Unknown_Card.
                    CardInfoID = cm.ExecuteScalar
                End If
                cm.CommandText = "select InactiveDateTime, Inactive, ForcedInactive, Lost, ActiveDateTime, StopBadge, IndividualForcedInactive from CardInfoTable where CardInfoID = " & CardInfoID
                Rdr = cm.ExecuteReader
                If Rdr.Read Then
                    ' The reader values are converted implicitly to GetCardStatus's Boolean and
                    ' DateTime parameters, so a NULL in any of these columns raises an exception
                    ' here.
                    Result = GetCardStatus(Rdr("IndividualForcedInactive"), Rdr("Inactive"), Rdr("StopBadge"), Rdr("Lost"), Rdr("InactiveDateTime"), Rdr("ActiveDateTime"))
                Else
                    Result = ResponseMnemonics.Unknown_Card
                End If
                ' Only flags, and does not change, an already inactive card: when the threat level
                ' is at or above the deactivation level and neither forced-inactive column is set.
                ' Example: ThreatLevel 4, DeactivateAtThreatLevel 3, Inactive set and both forced
                ' flags 0 give Inactive with the flag True. For Unknown_Card the first test fails,
                ' so the columns of the unread row are never touched.
                If Result = ResponseMnemonics.Inactive AndAlso ThreatLevel <> 0 AndAlso DeactivateAtThreatLevel <> 0 AndAlso
                    ThreatLevel >= DeactivateAtThreatLevel AndAlso Rdr("ForcedInactive") = 0 AndAlso Rdr("IndividualForcedInactive") = 0 Then
                    InactiveDueToThreatLevel = True
                End If
                Rdr.Close()
            Else
                Result = ResponseMnemonic
            End If

            ' An Active card or badge is demoted once the threat level reaches the deactivation
            ' level; a zero in either argument turns the rule off. Example: ThreatLevel 3 and
            ' DeactivateAtThreatLevel 3 give Inactive; ThreatLevel 2 leaves it Active.
            If Result = ResponseMnemonics.Active AndAlso ThreatLevel <> 0 AndAlso DeactivateAtThreatLevel <> 0 AndAlso ThreatLevel >= DeactivateAtThreatLevel Then
                Result = ResponseMnemonics.Inactive
                InactiveDueToThreatLevel = True
            End If

            If Result = ResponseMnemonics.Active AndAlso ReaderID <> 0 Then
                ' Without a name list the route query depends on whether a card or a badge format
                ' is checked; with one, only the named access groups are considered.
                If LogicalAccessCodeNames Is Nothing Then
                    If CardID <> 0 Then
                        cm.CommandText = CardAccessQuery
                        cm.CommandText = cm.CommandText.Replace("@@CardID", CardID)
                    Else
                        cm.CommandText = BadgeAccessQuery
                        cm.CommandText = cm.CommandText.Replace("@@BadgeFormatID", BadgeFormatID)
                    End If
                Else
                    ' No names means no group can match, so the answer is given without a query.
                    If LogicalAccessCodeNames.Count = 0 Then Return ResponseMnemonics.At_Wrong_Door
                    cm.CommandText = LogicalAccessQuery
                    Dim EscapedNames As New List(Of String)
                    For Each AccessCodeName As String In LogicalAccessCodeNames
                        ' Each name goes through CommonDatabase.EscapeSQL before
                        ' Common.ListToString joins the list into the text of the IN clause.
                        EscapedNames.Add(CommonDatabase.EscapeSQL(AccessCodeName))
                    Next
                    cm.CommandText = cm.CommandText.Replace("@@AccessGroupNames", Common.ListToString(EscapedNames, "'", ","))
                End If
                ' The reader token appears in all three query shapes, so it is replaced after the
                ' shape is chosen.
                cm.CommandText = cm.CommandText.Replace("@@ReaderID", ReaderID)
                Rdr = cm.ExecuteReader
                ' No route from the card, badge or named groups to this reader. Otherwise only the
                ' first row is examined; the query has no ORDER BY, so with several routes the
                ' server's row order decides which one counts.
                If Not Rdr.Read Then
                    Result = ResponseMnemonics.At_Wrong_Door
                Else
                    ' Named-group access carries no validity flag or threat window, so a matching
                    ' row alone counts as valid.
                    Dim Valid As Boolean = True
                    If LogicalAccessCodeNames Is Nothing Then
                        If CardID <> 0 Then
                            Valid = Rdr("IsValid")
                        Else
                            ' Badge window: valid from ActivateAtThreatLevel upward, and below
                            ' DeactivateAtThreatLevel when that is non-zero. Example: Activate 2
                            ' and Deactivate 4 accept levels 2 and 3 and refuse 1 and 4.
                            Valid = ThreatLevel >= Rdr("ActivateAtThreatLevel")
                            If Valid AndAlso Rdr("DeactivateAtThreatLevel") <> 0 Then
                                Valid = ThreatLevel < Rdr("DeactivateAtThreatLevel")
                            End If
                        End If
                    End If
                    If Valid Then
                        ' Callers that only care about the door skip the time-code query entirely.
                        If SkipTimeCodeCheck Then
                            Result = ResponseMnemonics.Granted_Access
                        Else
                            ' Stays At_Wrong_Time unless some period of the time code covers
                            ' Date_.
                            Result = ResponseMnemonics.At_Wrong_Time
                            ' Rdr is still open on cn, so the time-code query runs on a connection
                            ' of its own.
                            Using TimeCn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
                                TimeCn.Open()
                                Using TimeCm As New SqlClient.SqlCommand(TimeCodeQuery, TimeCn)
                                    ' The time code comes from the same first access row whose
                                    ' validity was just checked.
                                    TimeCm.CommandText = TimeCm.CommandText.Replace("%TimeCodeID%", Rdr("TimeCodeID"))
                                    Using TimeRdr As SqlClient.SqlDataReader = TimeCm.ExecuteReader
                                        While TimeRdr.Read
                                            ' Date_ matches a period when its weekday agrees and
                                            ' its minute of the day lies within StartTime to
                                            ' StopTime, both ends included. Example: 14:30 is
                                            ' minute 870, so a Monday period 480 to 1020 grants a
                                            ' Monday at 14:30 and refuses one at 17:01 (minute
                                            ' 1021). Date_ comes from the caller, unlike the card
                                            ' status, which uses Now.
                                            If TranslateSMSDOWToNET(TimeRdr("DayOfWeek")) = Date_.DayOfWeek AndAlso
                                                Date_.Hour * 60 + Date_.Minute >= TimeRdr("StartTime") AndAlso
                                                Date_.Hour * 60 + Date_.Minute <= TimeRdr("StopTime") Then
                                                Result = ResponseMnemonics.Granted_Access
                                                Exit While
                                            End If
                                        End While
                                    End Using
                                End Using
                            End Using
                        End If
                    Else
                        ' A route exists but its validity flag or threat window refuses access,
                        ' which is reported as a wrong door.
                        Result = ResponseMnemonics.At_Wrong_Door
                    End If
                End If
                Rdr.Close()
            End If

            ' Active is returned unchanged when ReaderID is 0; a result still Active at the reader
            ' check with a non-zero ReaderID ends as Granted_Access, At_Wrong_Time or
            ' At_Wrong_Door.
            Return Result
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Converts the database's weekday numbering, which starts at 0 for Monday, to .NET's, which
    ''' starts at 0 for Sunday. Example: 6 becomes DayOfWeek.Sunday (0). Any other input gives -1,
    ''' which equals no DayOfWeek, so a period with such a day never matches in DoesCardHaveAccess.
    ''' </summary>
    Public Function TranslateSMSDOWToNET(ByVal DOW As Integer) As DayOfWeek
        Select Case DOW
            Case 0
                Return DayOfWeek.Monday
            Case 1
                Return DayOfWeek.Tuesday
            Case 2
                Return DayOfWeek.Wednesday
            Case 3
                Return DayOfWeek.Thursday
            Case 4
                Return DayOfWeek.Friday
            Case 5
                Return DayOfWeek.Saturday
            Case 6
                Return DayOfWeek.Sunday
            Case Else
                Return CType(-1, DayOfWeek)
        End Select
    End Function

    ''' <summary>
    ''' Deletes every DataImportTable row whose RecordStatus is 1 from the multimaxImport database.
    ''' Exceptions are swallowed, so the caller cannot tell whether anything was removed.
    ''' </summary>
    Public Sub ClearSucccessfulImportsAMAG(ByVal AMAGServer As String)

        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(AMAGServer, "multimaxImport", False, False, "", "", 15, False))
        Dim cm As New SqlClient.SqlCommand("delete from DataImportTable where RecordStatus = 1", cn)
        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Set after the first import-table flush has probed TxnImportTable and read the version. It is
    ''' module-wide rather than per server, so the flags below and LogAMAGSMSVersion, once read,
    ''' serve every later flush whatever server it targets.
    ''' </summary>
    Public LogAMAGAutoBugWorkaroundsChecked As Boolean
    ''' <summary>
    ''' Each of these is True when TxnImportTable has the named column; the batch insert adds that
    ''' column and its value only when the flag is set.
    ''' </summary>
    Public LogAMAGTxnImportTableHasCompanyID As Boolean
    ''' <summary>
    ''' True when the CompanyID column has a default; filled by the same probe.
    ''' </summary>
    Public LogAMAGTxnImportTableHasCompanyIDDefaultValue As Boolean
    Public LogAMAGTxnImportTableHasDeviceID As Boolean
    Public LogAMAGTxnImportTableHasDeviceType As Boolean
    Public LogAMAGTxnImportTableHasResponseMnemonic As Boolean
    Public LogAMAGTxnImportTableHasCardNumber As Boolean
    Public LogAMAGTxnImportTableHasCustomerCode As Boolean
    ''' <summary>
    ''' Server version used to choose padding in the import-table insert and the parameter set of
    ''' the stored-procedure insert; Nothing until first read.
    ''' </summary>
    Public LogAMAGSMSVersion As System.Version

    ''' <summary>
    ''' Thread-pool body for LogAMAG: writes one record into TxnImportTable with string literals
    ''' escaped by CommonDatabase.EscapeSQL. A non-alarm record is written black with priority 80,
    ''' whatever colour and priority it carries. Every exception is swallowed, so a failed insert
    ''' leaves no trace for the caller.
    ''' </summary>
    Private Sub LogAMAGThread(params As LogAMAGStruct)

        Try
            Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(params.AMAGServer, "multimaximport", False, False, "", "", 120, False))
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand("", cn)

            With params
                ' Alarm is written as 1 or 0: CInt(True) is -1 in Visual Basic, and Math.Abs turns
                ' it into 1. The time goes in as When.ToString, the current culture's default text
                ' form.
                cmd.CommandText = "insert into TxnImportTable (TxnDateTime, WhatField, WhereField, " &
                  "FirstName, LastName, TimeZone, AlarmColour, AlarmPriority, Alarm) values " &
                  "('" & CommonDatabase.EscapeSQL(.When.ToString) & "', " &
                  "'" & CommonDatabase.EscapeSQL(.What) & "', " &
                  "'" & CommonDatabase.EscapeSQL(.Where) & "', " &
                  "'" & CommonDatabase.EscapeSQL(.FirstName) & "', " &
                  "'" & CommonDatabase.EscapeSQL(.LastName) & "', " &
                  "'', " &
                  "" & If(.Alarm, Common.ColorToBGR(.AlarmColor), Common.ColorToBGR(Color.Black)) & ", " &
                  "" & If(.Alarm, .AlarmPriority, 80) & ", " &
                  "" & Math.Abs(CInt(.Alarm)) & ")"
                cmd.ExecuteNonQuery()
            End With

            cn.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Logs one record without making the caller wait: the record is built and truncated here and
    ''' inserted later by LogAMAGThread on a thread-pool thread, so calls may reach the table in any
    ''' order. What, Where, FirstName and LastName must not be Nothing, since their Length is read
    ''' directly; LogAMAGBatch substitutes empty strings instead.
    ''' </summary>
    Public Sub LogAMAG(ByVal AMAGServer As String, ByVal Alarm As Boolean, ByVal What As String, ByVal Where As String,
                       ByVal [When] As DateTime, ByVal FirstName As String, ByVal LastName As String,
                       Optional ByVal AlarmPriority As Integer = 40, Optional ByVal AlarmColor As String = "Red",
                       Optional ByVal CompanyID As Integer = 0)

        Dim args As New LogAMAGStruct
        With args
            .AMAGServer = AMAGServer
            .Alarm = Alarm
            .AlarmPriority = AlarmPriority
            .AlarmColor = AlarmColor
            ' Truncation keeps What and Where to 200 characters and the names to 40; for example a
            ' 250-character What keeps its first 200.
            If What.Length > 200 Then What = What.Substring(0, 200)
            .What = What
            If Where.Length > 200 Then Where = Where.Substring(0, 200)
            .Where = Where
            .When = [When]
            If FirstName.Length > 40 Then FirstName = FirstName.Substring(0, 40)
            .FirstName = FirstName
            If LastName.Length > 40 Then LastName = LastName.Substring(0, 40)
            .LastName = LastName
            .CompanyID = CompanyID
        End With
        ' args is boxed into the work item's state, so the thread gets its own copy of the
        ' structure.
        ThreadPool.QueueUserWorkItem(AddressOf LogAMAGThread, args)

    End Sub

    ''' <summary>
    ''' True while LogAMAGBatchProcess is flushing the matching queue; LogAMAGBatch reads them to
    ''' avoid blocking on the queue's lock.
    ''' </summary>
    Private LogAMAGBatchProcessing As Boolean
    Private LogAMAGBatchProcessing2 As Boolean

    ''' <summary>
    ''' The two shared queues that LogAMAGBatch fills and LogAMAGBatchProcess drains; a caller picks
    ''' one through the Queue argument, and Nothing means the first.
    ''' </summary>
    Public LogAMAGBatchQueue As New List(Of LogAMAGStruct)
    Public LogAMAGBatchQueue2 As New List(Of LogAMAGStruct)

    ''' <summary>
    ''' Per server, the parameter names InsertAlarmEventQuery declares, less the return value;
    ''' filled once per server for versions 8.1 and later and used to make the sent parameter set
    ''' match the procedure.
    ''' </summary>
    Private InsertAlarmEventQueryParameters As New Dictionary(Of String, List(Of String))


    ''' <summary>
    ''' Queues one record for the next LogAMAGBatchProcess flush of the chosen queue. Text fields
    ''' are normalised: Nothing becomes an empty string, What and Where are cut to 200 characters,
    ''' names to 40. The record is added at once under the queue's lock, or, while a flush is
    ''' running, handed to LogAMAGBatchThread so the caller returns immediately.
    ''' </summary>
    Public Sub LogAMAGBatch(ByVal Alarm As Boolean, ByVal What As String, ByVal Where As String,
                            ByVal [When] As DateTime, ByVal FirstName As String, ByVal LastName As String,
                            Optional ByVal AlarmPriority As Integer = 40, Optional ByVal AlarmColor As String = "Red",
                            Optional ByVal CompanyID As Integer = 0, Optional ByVal EventColorSpecified As Boolean = False,
                            Optional ByVal Queue As List(Of LogAMAGStruct) = Nothing,
                            Optional ByVal ResponseMnemonic As ResponseMnemonics = ResponseMnemonics.Unknown,
                            Optional ByVal CompanyName As String = Nothing,
                            Optional ByVal DeviceID As Integer = 0,
                            Optional ByVal CardID As Integer = 0,
                            Optional ByVal CardNumber As Integer = 0,
                            Optional ByVal EmployeeNumber As String = Nothing,
                            Optional ByVal AdditionalInfo As Dictionary(Of String, String) = Nothing,
                            Optional ByVal ProcessDirectSP As Boolean = False)

        Dim args As New LogAMAGStruct
        With args
            .Alarm = Alarm
            ' An empty colour becomes Black before the branch, so this also applies to alarms.
            If AlarmColor = "" Then AlarmColor = "Black"
            ' A plain event gets priority 20 and black unless the caller asked for its own colour.
            ' Example: Alarm False, EventColorSpecified False, AlarmPriority 60 and Red give 20
            ' and Black; with EventColorSpecified True it keeps 60 and Red.
            If Not Alarm AndAlso Not EventColorSpecified Then
                .AlarmPriority = 20
                .AlarmColor = "Black"
            Else
                .AlarmPriority = AlarmPriority
                .AlarmColor = AlarmColor
            End If
            If What Is Nothing Then What = ""
            If What.Length > 200 Then What = What.Substring(0, 200)
            .What = What
            If Where Is Nothing Then Where = ""
            If Where.Length > 200 Then Where = Where.Substring(0, 200)
            .Where = Where
            .When = [When]
            If FirstName Is Nothing Then FirstName = ""
            If FirstName.Length > 40 Then FirstName = FirstName.Substring(0, 40)
            .FirstName = FirstName
            If LastName Is Nothing Then LastName = ""
            If LastName.Length > 40 Then LastName = LastName.Substring(0, 40)
            .LastName = LastName
            .CompanyID = CompanyID
            .ResponseMnemonic = ResponseMnemonic
            .CompanyName = CompanyName
            .DeviceID = DeviceID
            .CardID = CardID
            .CardNumber = CardNumber
            .EmployeeNumber = EmployeeNumber
            .AdditionalInfo = AdditionalInfo
            .ProcessDirectSP = ProcessDirectSP
        End With

        If Queue Is Nothing Then Queue = LogAMAGBatchQueue

        Dim Processing As Boolean
        ' The flag is read without the lock. Only the two known queues have flags; any other list
        ' always takes the direct path below.
        If Queue Is LogAMAGBatchQueue Then Processing = LogAMAGBatchProcessing
        If Queue Is LogAMAGBatchQueue2 Then Processing = LogAMAGBatchProcessing2

        ' During a flush LogAMAGBatchProcess holds this queue's lock for the whole write, so a
        ' direct Add would stall the caller. The pool thread waits instead, and its item lands
        ' after the flush ends, so it goes out with the next flush.
        If Processing Then
            Dim args_ As New LogAMAGBatchThreadClass
            args_.LogAMAGStructItem = args
            args_.Queue = Queue
            ThreadPool.QueueUserWorkItem(AddressOf LogAMAGBatchThread, args_)
        Else
            SyncLock Queue
                Queue.Add(args)
            End SyncLock
        End If

    End Sub

    ''' <summary>
    ''' Carries one record and its target queue to LogAMAGBatchThread through the thread pool's
    ''' single state argument.
    ''' </summary>
    Public Class LogAMAGBatchThreadClass
        Public LogAMAGStructItem As LogAMAGStruct
        Public Queue As List(Of LogAMAGStruct)
    End Class

    ''' <summary>
    ''' Waits on the queue's lock, which a running flush holds, and appends the record once the
    ''' flush releases it; a Nothing queue means LogAMAGBatchQueue.
    ''' </summary>
    Public Sub LogAMAGBatchThread(LogAMAGBatchThreadClass As LogAMAGBatchThreadClass)

        If LogAMAGBatchThreadClass.Queue Is Nothing Then LogAMAGBatchThreadClass.Queue = LogAMAGBatchQueue

        SyncLock LogAMAGBatchThreadClass.Queue
            LogAMAGBatchThreadClass.Queue.Add(LogAMAGBatchThreadClass.LogAMAGStructItem)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Writes the whole queue to the server and clears it, holding the queue's lock throughout so
    ''' nothing is added mid-flush. Up to two passes run over every item: a bulk insert into
    ''' TxnImportTable when any item has ProcessDirectSP False, then a per-item
    ''' InsertAlarmEventQuery call when any item has it True. On any exception the Clear is skipped
    ''' and the items stay queued for the next call; the processing flag is reset in both cases.
    ''' </summary>
    Public Sub LogAMAGBatchProcess(ByVal AMAGServer As String, Optional ByVal Queue As List(Of LogAMAGStruct) = Nothing)

        If Queue Is Nothing Then Queue = LogAMAGBatchQueue

        SyncLock Queue

            ' Leaving the SyncLock through Return releases the lock, and no flag has been set yet.
            If Queue.Count = 0 Then Return
            If Queue Is LogAMAGBatchQueue Then LogAMAGBatchProcessing = True
            If Queue Is LogAMAGBatchQueue2 Then LogAMAGBatchProcessing2 = True

            Dim PerformDirectBatchInsert As Boolean
            Dim PerformSPInsert As Boolean

            For Each Item As LogAMAGStruct In Queue
                If Item.ProcessDirectSP Then
                    PerformSPInsert = True
                Else
                    PerformDirectBatchInsert = True
                End If
            Next

            Try

                If PerformDirectBatchInsert Then

                    Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(AMAGServer, "multimaximport", False, False, "", "", 15, False))
                        cn.Open()
                        Using cmd As New SqlClient.SqlCommand("", cn)

                            ' First flush only: reads the columns of TxnImportTable so the insert
                            ' below names only columns that exist, and reads the server version in
                            ' the same step.
                            If Not LogAMAGAutoBugWorkaroundsChecked Then
                                cmd.CommandText = "select COLUMN_NAME, COLUMN_DEFAULT from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = 'TxnImportTable'"
                                Using Rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
                                    While Rdr.Read
                                        Select Case Rdr.Item("COLUMN_NAME").ToString
                                            Case "CompanyID"
                                                LogAMAGTxnImportTableHasCompanyID = True
                                                ' COLUMN_DEFAULT is DBNull when the column has no
                                                ' default.
                                                LogAMAGTxnImportTableHasCompanyIDDefaultValue = Not TypeOf Rdr("COLUMN_DEFAULT") Is DBNull
                                            Case "DeviceID"
                                                LogAMAGTxnImportTableHasDeviceID = True
                                            Case "DeviceType"
                                                LogAMAGTxnImportTableHasDeviceType = True
                                            Case "ResponseMnemonic"
                                                LogAMAGTxnImportTableHasResponseMnemonic = True
                                            Case "CardNumber"
                                                LogAMAGTxnImportTableHasCardNumber = True
                                            Case "CustomerCode"
                                                LogAMAGTxnImportTableHasCustomerCode = True
                                        End Select
                                    End While
                                End Using
                                LogAMAGSMSVersion = GetSMSVersion(AMAGServer)

                                LogAMAGAutoBugWorkaroundsChecked = True
                            End If

                            Dim inscoms As New List(Of String)
                            Dim inscom As New StringBuilder
                            Dim instmp As New StringBuilder
                            Dim insheader As String = ""

                            ' Unknown or old versions get fixed-width text. The two comparisons
                            ' come down to one threshold: old format exactly when the version is
                            ' below 7.0.0.120702. Example: 7.0.0.120701 and 6.5 are old;
                            ' 7.0.0.120702 and 7.0.1 are not.
                            Dim PerformOldFormat As Boolean = True
                            If LogAMAGSMSVersion IsNot Nothing Then
                                PerformOldFormat = LogAMAGSMSVersion < New Version(7, 0, 1)
                                If PerformOldFormat Then
                                    PerformOldFormat = LogAMAGSMSVersion < New Version(7, 0, 0, 120702)
                                End If
                            End If

                            ' Builds statements of the form INSERT ... SELECT row UNION ALL SELECT
                            ' row ..., each row a literal SELECT; insheader keeps the column list
                            ' so a new statement can be started when one grows too long.
                            For Each Item As LogAMAGStruct In Queue
                                ' inscom is empty only before the first row, since a split
                                ' re-seeds it with the header and a row; the header is therefore
                                ' built once per flush.
                                If inscom.Length = 0 Then
                                    inscom.Append("insert into TxnImportTable (TxnDateTime, WhatField, WhereField, FirstName, LastName, TimeZone, ")
                                    inscom.Append("AlarmColour, AlarmPriority, Alarm")
                                    If LogAMAGTxnImportTableHasCompanyID Then inscom.Append(", CompanyID")
                                    If LogAMAGTxnImportTableHasDeviceID Then inscom.Append(", DeviceID")
                                    If LogAMAGTxnImportTableHasDeviceType Then inscom.Append(", DeviceType")
                                    If LogAMAGTxnImportTableHasResponseMnemonic Then inscom.Append(", ResponseMnemonic")
                                    If LogAMAGTxnImportTableHasCardNumber Then inscom.Append(", CardNumber")
                                    If LogAMAGTxnImportTableHasCustomerCode Then inscom.Append(", CustomerCode")
                                    inscom.Append(")")
                                    insheader = inscom.ToString
                                End If ' First Item
                                ' Pads text to fixed widths of 200 and 40 characters; Item is the
                                ' loop's copy, so the queued record keeps its original text.
                                If PerformOldFormat Then
                                    With Item
                                        .What = .What.PadRight(200, " ")
                                        .Where = .Where.PadRight(200, " ")
                                        .FirstName = .FirstName.PadRight(40, " ")
                                        .LastName = .LastName.PadRight(40, " ")
                                    End With
                                End If
                                instmp.Append(" SELECT ")
                                ' The time is written in the fixed yyyy-MM-ddTHH:mm:ss pattern
                                ' with a 24-hour clock, not the culture's default form that
                                ' LogAMAGThread uses.
                                instmp.Append("'" & Item.When.ToString("yyyy-MM-ddTHH:mm:ss") & "'")
                                instmp.Append(", '" & CommonDatabase.EscapeSQL(Item.What) & "'")
                                instmp.Append(", '" & CommonDatabase.EscapeSQL(Item.Where) & "'")
                                instmp.Append(", '" & CommonDatabase.EscapeSQL(Item.FirstName) & "'")
                                instmp.Append(", '" & CommonDatabase.EscapeSQL(Item.LastName) & "'")
                                ' TimeZone is always written empty.
                                instmp.Append(",''")
                                instmp.Append(", " & Common.ColorToBGR(Item.AlarmColor))
                                instmp.Append(", " & Item.AlarmPriority)
                                ' Alarm as 1 or 0, via Math.Abs of CInt(True) = -1.
                                instmp.Append(", " & Math.Abs(CInt(Item.Alarm)))
                                If LogAMAGTxnImportTableHasCompanyID Then instmp.Append(", " & Item.CompanyID)
                                If LogAMAGTxnImportTableHasDeviceID Then instmp.Append(", " & Item.DeviceID)
                                If LogAMAGTxnImportTableHasDeviceType Then instmp.Append(", " & Item.DeviceType)
                                If LogAMAGTxnImportTableHasResponseMnemonic Then instmp.Append(", " & CInt(Item.ResponseMnemonic))
                                If LogAMAGTxnImportTableHasCardNumber Then instmp.Append(", " & Item.CardNumber)
                                If LogAMAGTxnImportTableHasCustomerCode Then instmp.Append(", " & Item.CustomerCode)

                                ' Every row ends in UNION ALL; the dangling one is removed when
                                ' the statement is closed.
                                instmp.Append(" UNION ALL")

                                ' When the pending row would take the statement past 30000
                                ' characters, the statement so far is closed off and the row
                                ' starts a fresh statement, so the last row is never left behind.
                                If inscom.Length + instmp.Length > 30000 Then ' Max 32KB, but let's go for 30K just in case...
                                    ' Strips the trailing UNION ALL from the statement so far (its
                                    ' leading space remains) before it is stored.
                                    inscom = inscom.Remove(inscom.Length - "UNION ALL".Length, "UNION ALL".Length)
                                    inscoms.Add(inscom.ToString)
                                    ' The new statement begins with the column list and the row
                                    ' that did not fit.
                                    inscom = New StringBuilder(insheader & instmp.ToString)
                                    instmp = New StringBuilder
                                Else
                                    inscom.Append(instmp.ToString)
                                    instmp = New StringBuilder
                                End If

                            Next
                            ' Any non-zero length counts as True: the last, unfinished statement
                            ' is closed and stored the same way.
                            If inscom.Length Then
                                inscom = inscom.Remove(inscom.Length - "UNION ALL".Length, "UNION ALL".Length)
                                inscoms.Add(inscom.ToString)
                                inscom = New StringBuilder
                            End If

                            For Each i As String In inscoms
                                cmd.CommandText = i
                                cmd.ExecuteNonQuery()
                                ' With several statements a 250 ms pause follows each one, the
                                ' last included.
                                If inscoms.Count > 1 Then Threading.Thread.Sleep(250)
                            Next

                        End Using
                    End Using

                End If

                ' Stored-procedure pass, against the multimaxTxn database: one
                ' InsertAlarmEventQuery call per queued item, followed by
                ' InsertAdditionalTransactionInfoPDQuery when extra data and a transaction ID
                ' exist.
                If PerformSPInsert Then

                    Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(AMAGServer, "multimaxTxn", False, False, "", "", 15, False))
                        cn.Open()
                        Using cmd As New SqlClient.SqlCommand("", cn)
                            cmd.CommandType = CommandType.StoredProcedure
                            For Each Item As LogAMAGStruct In Queue
                                cmd.CommandText = "InsertAlarmEventQuery"
                                ' This pass can run without the import-table pass, so the version
                                ' may still be unread here.
                                If LogAMAGSMSVersion Is Nothing Then
                                    LogAMAGSMSVersion = GetSMSVersion(AMAGServer)
                                End If
                                ' From 8.1 on, the procedure's parameters are read from the server
                                ' once per server and cached. If derivation fails the server gets
                                ' no entry, so it is tried again for the next item.
                                If LogAMAGSMSVersion >= New Version(8, 1) AndAlso
                                    Not InsertAlarmEventQueryParameters.ContainsKey(AMAGServer) Then
                                    Try
                                        SqlClient.SqlCommandBuilder.DeriveParameters(cmd)
                                        InsertAlarmEventQueryParameters(AMAGServer) = New List(Of String)
                                        For Each P As SqlClient.SqlParameter In cmd.Parameters
                                            If P.ParameterName.ToUpper <> "@RETURN_VALUE" Then
                                                InsertAlarmEventQueryParameters(AMAGServer).Add(P.ParameterName)
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                ' Removes whatever DeriveParameters or the previous item left
                                ' before the explicit list is built.
                                cmd.Parameters.Clear()
                                ' A record with a device but no type is sent as a reader; only the
                                ' loop copy changes.
                                If Item.DeviceType = 0 AndAlso Item.DeviceID <> 0 Then Item.DeviceType = SMSenDeviceTypes.READER_DEVICE
                                cmd.Parameters.AddWithValue("@DeviceType", Item.DeviceType) ' INT
                                cmd.Parameters.AddWithValue("@ChainID", 0)                  ' INT
                                cmd.Parameters.AddWithValue("@NodeAddress", 0)              ' INT
                                cmd.Parameters.AddWithValue("@DoorControlUnitID", 0)        ' INT
                                cmd.Parameters.AddWithValue("@DeviceNumber", 0)             ' INT
                                cmd.Parameters.AddWithValue("@AlarmEventType", 0)           ' INT
                                cmd.Parameters.AddWithValue("@DeviceID", Item.DeviceID)     ' INT
                                cmd.Parameters.AddWithValue("@NumberRepeats", 0)            ' INT
                                cmd.Parameters.AddWithValue("@DateTimeOfTxn", Item.When)    ' DATETIME
                                cmd.Parameters.AddWithValue("@DateTimeOfReception", Item.When) ' DATETIME
                                cmd.Parameters.AddWithValue("@DateTimeOfProcessing", Item.When) ' DATETIME
                                cmd.Parameters.AddWithValue("@CompanyID", Item.CompanyID) ' INT
                                cmd.Parameters.AddWithValue("@CompanyName", If(Item.CompanyName IsNot Nothing, Item.CompanyName, DBNull.Value)) ' NVARCHAR(40)
                                cmd.Parameters.AddWithValue("@WhereName", If(Item.Where IsNot Nothing, Item.Where, DBNull.Value)) ' NVARCHAR(256)
                                cmd.Parameters.AddWithValue("@PatrolTourID", 0)             ' INT
                                cmd.Parameters.AddWithValue("@PatrolTourName", "")          ' NVARCHAR(40)
                                cmd.Parameters.AddWithValue("@ResponseMnemonic", Item.ResponseMnemonic) '   SMALLINT
                                cmd.Parameters.AddWithValue("@TxnConditionName", If(Item.What IsNot Nothing, Item.What, DBNull.Value)) '   NVARCHAR(256)
                                ' Priority and colour are sent as fixed values (20 here and 0 for
                                ' @AlarmColour), not the record's AlarmPriority and AlarmColor.
                                cmd.Parameters.AddWithValue("@AlarmPriority", 20)           '   SMALLINT
                                cmd.Parameters.AddWithValue("@CustomerCodeNumber", Item.CustomerCode) '   INT
                                cmd.Parameters.AddWithValue("@CardNumber", Item.CardNumber) '   BIGINT
                                cmd.Parameters.AddWithValue("@FirstName", If(Item.FirstName IsNot Nothing, Item.FirstName, DBNull.Value)) ' NVARCHAR(40)
                                cmd.Parameters.AddWithValue("@LastName", If(Item.LastName IsNot Nothing, Item.LastName, DBNull.Value)) ' NVARCHAR(40)
                                cmd.Parameters.AddWithValue("@EmployeeNumber", If(Item.EmployeeNumber IsNot Nothing, Item.EmployeeNumber, DBNull.Value)) ' NVARCHAR(40)
                                cmd.Parameters.AddWithValue("@VisitorCard", 0)              '   INT
                                cmd.Parameters.AddWithValue("@CommentFlag", 0)              '   TINYINT
                                cmd.Parameters.AddWithValue("@CommentText", "")             ' NVARCHAR(256)
                                cmd.Parameters.AddWithValue("@MachineID", 0)                ' INT
                                cmd.Parameters.AddWithValue("@MachinePort", 0)              ' INT
                                cmd.Parameters.AddWithValue("@TimeBefore", 0)               ' INT
                                cmd.Parameters.AddWithValue("@TimeAfter", 0)                ' INT
                                cmd.Parameters.AddWithValue("@MachineDateTime", Item.When)  ' DATETIME
                                cmd.Parameters.AddWithValue("@TimeZoneCode", "")            ' NVARCHAR(20)
                                cmd.Parameters.AddWithValue("@APTransactionID", 0)          ' BIGINT
                                cmd.Parameters.AddWithValue("@SubDeviceType", 0)            ' INT
                                cmd.Parameters.AddWithValue("@SubDeviceID", 0)              ' INT
                                cmd.Parameters.AddWithValue("@DriverID", 0)                 ' INT
                                cmd.Parameters.AddWithValue("@CardID", Item.CardID)        ' INT
                                cmd.Parameters.AddWithValue("@HasVideo", 0)                 ' TINYINT
                                cmd.Parameters.AddWithValue("@AlarmColour", 0)              '   INT
                                ' Parameters grow with the version: 8.x adds the acknowledge/clear
                                ' block, 8.1 adds @MaintenanceZoneId, 9.3 adds @DateTimeOfTxnUTC
                                ' and @HasAssociations. Example: 8.0 gets the block without
                                ' @MaintenanceZoneId; 7.x gets none of these.
                                If LogAMAGSMSVersion.Major >= 8 Then
                                    cmd.Parameters.AddWithValue("@CardNumberDisplay", Item.CardNumber)      '               BIGINT
                                    cmd.Parameters.AddWithValue("@CardIdentifier", 0)                       '               INT
                                    cmd.Parameters.AddWithValue("@CredentialNumber", 0)                     '               INT
                                    cmd.Parameters.AddWithValue("@CardFormat", 0)                           '               INT
                                    cmd.Parameters.AddWithValue("@AckedFlag", 0)                            '               TINYINT
                                    cmd.Parameters.AddWithValue("@AckedUserName", "")                       ' NVARCHAR(40)
                                    cmd.Parameters.AddWithValue("@AckedDateTime", Item.When)                ' DATETIME
                                    cmd.Parameters.AddWithValue("@AckedTimeZoneCode", "")                   ' NVARCHAR(20)
                                    cmd.Parameters.AddWithValue("@ClearedFlag", 0)                          '               TINYINT
                                    cmd.Parameters.AddWithValue("@ClearedUserName", "")                     ' NVARCHAR(40)
                                    cmd.Parameters.AddWithValue("@ClearedDateTime", Item.When)              ' DATETIME
                                    cmd.Parameters.AddWithValue("@ClearTimeZoneCode", "")                   ' NVARCHAR(20)
                                    cmd.Parameters.AddWithValue("@ResetFlag", 0)                            '               TINYINT
                                    cmd.Parameters.AddWithValue("@ResetDateTime", Item.When)                ' DATETIME
                                    cmd.Parameters.AddWithValue("@RegionID", 0)                             '               INT
                                    cmd.Parameters.AddWithValue("@ClearedAtMachine", "")                    ' NVARCHAR(20)
                                    If LogAMAGSMSVersion >= New Version(8, 1) Then
                                        cmd.Parameters.AddWithValue("@MaintenanceZoneId", 0)                ' INT
                                    End If
                                End If
                                If LogAMAGSMSVersion >= New Version(9, 3) Then
                                    ' @DateTimeOfTxnUTC receives When unchanged, the same value as
                                    ' the local time fields.
                                    cmd.Parameters.AddWithValue("@DateTimeOfTxnUTC", Item.When)         ' DATETIME
                                    cmd.Parameters.AddWithValue("@HasAssociations", 0)                  '               TINYINT
                                End If
                                ' When the procedure's own list is known, any declared parameter
                                ' not set above is added as DBNull and any parameter set above but
                                ' not declared is removed, so the call matches the procedure
                                ' exactly. Example: a declared @Extra with no value here is sent
                                ' as NULL; @HasVideo is dropped if the procedure lacks it.
                                If InsertAlarmEventQueryParameters.ContainsKey(AMAGServer) Then
                                    For i As Integer = InsertAlarmEventQueryParameters(AMAGServer).Count - 1 To 0 Step -1
                                        Dim paramname As String = InsertAlarmEventQueryParameters(AMAGServer)(i)
                                        If Not cmd.Parameters.Contains(paramname) Then
                                            cmd.Parameters.AddWithValue(paramname, DBNull.Value)
                                        End If
                                    Next
                                    For i As Integer = cmd.Parameters.Count - 1 To 0 Step -1
                                        If Not InsertAlarmEventQueryParameters(AMAGServer).Contains(cmd.Parameters(i).ParameterName) Then
                                            cmd.Parameters.RemoveAt(i)
                                        End If
                                    Next
                                End If
                                ' CommonDatabase.SafeInt turns whatever the procedure returns into
                                ' an integer, and any non-zero value counts as True in the test
                                ' below.
                                Dim TxnID As Integer = CommonDatabase.SafeInt(cmd.ExecuteScalar)
                                If TxnID AndAlso Item.AdditionalInfo IsNot Nothing Then
                                    cmd.CommandText = "InsertAdditionalTransactionInfoPDQuery"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@TxnID", TxnID)
                                    cmd.Parameters.AddWithValue("@Category", DBNull.Value)
                                    cmd.Parameters.AddWithValue("@Location", DBNull.Value)
                                    ' All 50 PersonalData parameters are sent every time, each
                                    ' DBNull unless AdditionalInfo has the exact key, for example
                                    ' PersonalData7.
                                    For i As Integer = 1 To 50
                                        Dim pdnumstr As String = "PersonalData" & i
                                        Dim pdvalue As Object = DBNull.Value
                                        If Item.AdditionalInfo.ContainsKey(pdnumstr) Then
                                            pdvalue = Item.AdditionalInfo(pdnumstr)
                                        End If
                                        cmd.Parameters.AddWithValue("@" & pdnumstr, pdvalue)
                                    Next
                                    cmd.ExecuteNonQuery()
                                End If
                            Next
                        End Using
                    End Using
                End If

                ' Reached only when every pass that ran finished without an exception.
                Queue.Clear()

            Catch ex As Exception
            End Try

            ' Reset even after a failed flush; a flag left True would route every later
            ' LogAMAGBatch call for this queue through the thread pool.
            If Queue Is LogAMAGBatchQueue Then LogAMAGBatchProcessing = False
            If Queue Is LogAMAGBatchQueue2 Then LogAMAGBatchProcessing2 = False

        End SyncLock
    End Sub

    ''' <summary>
    ''' Makes sure each requested alarm category exists in IntegratedModulesTable. Names whose value
    ''' is 0 and which the table lacks get the lowest free DriverID from 300 upward and are
    ''' inserted. On success AlarmCategories is replaced by the table's full name-to-ID map,
    ''' including categories the caller never asked for; on an exception it is left untouched.
    ''' </summary>
    Public Sub LogAMAGCreateAlarmCategories(AMAGServer As String, ByRef AlarmCategories As Dictionary(Of String, Integer))
        Dim cn As SqlClient.SqlConnection = Nothing
        Try
            cn = New SqlClient.SqlConnection(CommonDatabase.GetCnString(AMAGServer, "multimax", False, False, "", "", 120, False))
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand("", cn)
            Dim Rdr As SqlClient.SqlDataReader

            Dim ExistingAlarmCategories As New Dictionary(Of String, Integer)
            cmd.CommandText = "select DriverID, DriverName from IntegratedModulesTable"
            Rdr = cmd.ExecuteReader
            While Rdr.Read
                ' Names are keys, so a name listed twice keeps the ID of its last row.
                ExistingAlarmCategories(Rdr("DriverName")) = Rdr("DriverID")
            End While
            Rdr.Close()

            Dim oAlarmCategories As Dictionary(Of String, Integer)

            ' The loop walks a copy taken with Common.CloneDictionary, while new IDs go into
            ' ExistingAlarmCategories.
            oAlarmCategories = Common.CloneDictionary(AlarmCategories)
            For Each kvp As KeyValuePair(Of String, Integer) In oAlarmCategories
                If kvp.Value = 0 AndAlso Not ExistingAlarmCategories.ContainsKey(kvp.Key) Then
                    ' Example: with 300, 301 and 303 in use the search yields 302; IDs below 300
                    ' are never handed out here.
                    Dim FreeDriverID As Integer = 300
                    While ExistingAlarmCategories.ContainsValue(FreeDriverID)
                        FreeDriverID += 1
                    End While
                    ' DriverID and DriverType both get the free number; only the name goes in as a
                    ' parameter.
                    cmd.CommandText = "insert into IntegratedModulesTable " &
                        "(DriverID,DriverType,DriverName,AllowReport,AllowReportDefault,RegionID) values (" &
                        FreeDriverID & "," &
                        FreeDriverID & "," &
                        "@DriverName," &
                        1 & "," &
                        1 & "," &
                        0 & ")"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@DriverName", kvp.Key)
                    cmd.ExecuteNonQuery()
                    ' Recording the new ID keeps the next free-ID search from reusing it within
                    ' this loop.
                    ExistingAlarmCategories(kvp.Key) = FreeDriverID
                End If
            Next
            AlarmCategories = ExistingAlarmCategories

        Catch ex As Exception
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens and closes a connection to the multimax database and reports the outcome in a message
    ''' box, showing the exception text on failure; the wait cursor is set before the attempt.
    ''' </summary>
    Public Sub TestAMAGConnection(ByVal server As String)

        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(server, "multimax", False, False, "", "", 15, False))

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            cn.Open()
            cn.Close()
            MsgBox("Connection OK!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Connection failed." & vbCr & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Same test, with the SQL user name and password handed to GetCnString.
    ''' </summary>
    Public Sub TestAMAGConnection(server As String, sqluser As String, sqlpass As String)

        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(server, "multimax", False, True, sqluser, sqlpass, 15, False))

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            cn.Open()
            cn.Close()
            MsgBox("Connection OK!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Connection failed." & vbCr & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Returns company names in an array indexed by CompanyID, grown with ReDim Preserve up to the
    ''' highest ID read. Example: IDs 1 and 4 give five slots, with 0, 2 and 3 left Nothing.
    ''' </summary>
    Public Function GetAMAGCompanyNames(ByVal server As String) As String()

        Dim StrResult(0) As String

        Dim oCmd As New SqlClient.SqlCommand
        Dim oRdr As SqlClient.SqlDataReader
        Dim oCn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(server, "multimax", False, False, "", "", 15, False))

        oCn.Open()
        oCmd.Connection = oCn

        oCmd.CommandText = "Select CompanyName, CompanyID From CompanyTable"
        oRdr = oCmd.ExecuteReader

        While oRdr.Read
            If oRdr("CompanyID") > StrResult.GetUpperBound(0) Then ReDim Preserve StrResult(oRdr("CompanyID"))
            StrResult(oRdr("CompanyID")) = CommonDatabase.SafeNull(oRdr("CompanyName"))
        End While

        oRdr.Close()
        oCn.Close()

        Return StrResult

    End Function

    ''' <summary>
    ''' Reader names in an array indexed by ReaderID, built like GetAMAGCompanyNames; companyID -1
    ''' reads every reader, any other value filters by company.
    ''' </summary>
    Public Function GetAMAGReaderNames(ByVal server As String, Optional ByVal companyID As Integer = -1, Optional ByVal sort As Boolean = False) As String()

        Dim StrResult(0) As String

        Dim oCmd As New SqlClient.SqlCommand
        Dim oRdr As SqlClient.SqlDataReader
        Dim oCn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(server, "multimax", False, False, "", "", 15, False))

        oCn.Open()
        oCmd.Connection = oCn

        If companyID = -1 Then
            oCmd.CommandText = "Select ReaderName, ReaderID From ReaderTable"
        Else
            oCmd.CommandText = "Select ReaderName, ReaderID From ReaderTable Where CompanyID = " & companyID
        End If
        If sort Then oCmd.CommandText &= " order by readername"
        oRdr = oCmd.ExecuteReader

        While oRdr.Read
            If oRdr("ReaderID") > StrResult.GetUpperBound(0) Then ReDim Preserve StrResult(oRdr("ReaderID"))
            StrResult(oRdr("ReaderID")) = CommonDatabase.SafeNull(oRdr("ReaderName"))
        End While

        oRdr.Close()
        oCn.Close()

        Return StrResult

    End Function

    ''' <summary>
    ''' Personal-data titles indexed by PersonalDataID, starting from an empty array. Several rows
    ''' with one ID, as can happen when companyID is 0 and every company's rows are read, are joined
    ''' with ' | ', so 'Badge' and 'Dept' become 'Badge | Dept'. visitor rewrites
    ''' CardPersonalDataTitleTable to VisitorPersonalDataTitleTable by replacing Card in the query
    ''' text.
    ''' </summary>
    Public Function GetAMAGPersonalDataTitles(ByVal server As String, Optional ByVal visitor As Boolean = False, Optional ByVal companyID As Integer = 0) As String()

        Dim StrResult(-1) As String

        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(server, "multimax", False, False, "", "", 15, False))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("", cn)
                If companyID <> 0 Then
                    cm.CommandText = "Select * From CardPersonalDataTitleTable Where CompanyID = " & companyID
                Else
                    cm.CommandText = "Select * From CardPersonalDataTitleTable"
                End If
                If visitor Then cm.CommandText = cm.CommandText.Replace("Card", "Visitor")
                Using Rdr As SqlClient.SqlDataReader = cm.ExecuteReader
                    While Rdr.Read
                        If Rdr("PersonalDataID") > StrResult.GetUpperBound(0) Then ReDim Preserve StrResult(Rdr("PersonalDataID"))
                        ' A slot just created by ReDim holds Nothing, and Nothing compares equal
                        ' to an empty string in Visual Basic, so the first title is stored plain.
                        If StrResult(Rdr("PersonalDataID")) = "" Then
                            StrResult(Rdr("PersonalDataID")) = CommonDatabase.SafeNull(Rdr("PersonalDataTitle"))
                        Else
                            StrResult(Rdr("PersonalDataID")) &= " | " & CommonDatabase.SafeNull(Rdr("PersonalDataTitle"))
                        End If
                    End While
                End Using
            End Using
        End Using

        Return StrResult

    End Function

    ''' <summary>
    ''' Uses the caller's connection, opening it if needed and leaving it open; returns True only
    ''' when CardImageTable's ImageFile value for the card compares equal to True. No row or any
    ''' exception gives False.
    ''' </summary>
    Public Function HasFace(ByVal cn As SqlClient.SqlConnection, ByVal cardid As Integer) As Boolean

        Dim Rdr As SqlClient.SqlDataReader = Nothing

        Try
            If cn.State <> ConnectionState.Open Then cn.Open()
            Dim cm As New SqlClient.SqlCommand("select ImageFile from CardImageTable where cardid = " & cardid, cn)
            Rdr = cm.ExecuteReader
            If Rdr.Read Then
                If Rdr("ImageFile") = True Then Return True
                Return False
            End If
            Return False
        Catch ex As Exception
            Return False
        Finally
            Try
                If Rdr IsNot Nothing Then Rdr.Close()
            Catch ex As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Loads the card's face picture from CardHolderFaceTable on the caller's connection, opening
    ''' it if needed and leaving it open. Returns Nothing when there is no row or loading fails; the
    ''' caller owns the returned image.
    ''' </summary>
    Public Function GetFace(ByVal cn As SqlClient.SqlConnection, ByVal cardid As Integer) As Image

        Dim Rdr As SqlClient.SqlDataReader = Nothing, ms As IO.MemoryStream = Nothing

        Try
            If cn.State <> ConnectionState.Open Then cn.Open()
            Dim cm As New SqlClient.SqlCommand("select Face from CardHolderFaceTable where cardid = " & cardid, cn)
            Rdr = cm.ExecuteReader
            If Rdr.Read Then
                ms = New IO.MemoryStream(DirectCast(Rdr("Face"), Byte()))
                Dim Face As Image = Image.FromStream(ms)
                ' The image reads from its stream for as long as it is used, so only a failed load
                ' closes the stream below.
                ms = Nothing
                Return Face
            End If
        Catch ex As Exception
        Finally
            Try
                If Rdr IsNot Nothing Then Rdr.Close()
                If ms IsNot Nothing Then ms.Close()
            Catch ex As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row of VersionTable through GetSMSVersionFromDataReader; with no row the
    ''' function returns Nothing.
    ''' </summary>
    Public Function GetSMSVersion(Server As String) As Version

        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("Select top 1 ReleaseVersion, BuildLevel From VersionTable", cn)
                Using Rdr As SqlClient.SqlDataReader = cm.ExecuteReader
                    If Rdr.Read Then
                        Return GetSMSVersionFromDataReader(Rdr)
                    End If
                End Using
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Turns ReleaseVersion into a four-part Version, filling a missing minor or build with 0 and
    ''' taking the revision from BuildLevel without surrounding parentheses. Example: '8.1' and
    ''' '(1234)' give 8.1.0.1234. If the BuildLevel step fails, the version parsed in the first step
    ''' is returned as is; if ReleaseVersion fails, 0.0.
    ''' </summary>
    Public Function GetSMSVersionFromDataReader(Rdr As SqlClient.SqlDataReader) As Version
        Dim Result As New Version
        Try
            Result = New Version(Rdr("ReleaseVersion"))
            Result = New Version(Result.Major, If(Result.Minor = -1, 0, Result.Minor), If(Result.Build = -1, 0, Result.Build),
                                 CommonDatabase.SafeInt(DirectCast(Rdr("BuildLevel"), String).Trim("("c, ")"c)))
        Catch ex As Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' True when DataImportTable in multimaxImport has an AgencyCode column, read from the schema
    ''' only without fetching rows; any failure leaves the result False.
    ''' </summary>
    Public Function IsHSE(ByVal Server As String) As Boolean

        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimaxImport", False, False, "", "", 15, False))
        Dim cm As New SqlClient.SqlCommand("", cn)
        Try
            cn.Open()
            cm.CommandText = "select * from DataImportTable"
            Dim Rdr As SqlClient.SqlDataReader = cm.ExecuteReader(CommandBehavior.SchemaOnly)
            For Each row As DataRow In Rdr.GetSchemaTable.Rows
                If row("ColumnName") = "AgencyCode" Then
                    IsHSE = True
                    Exit For
                End If
            Next
            Rdr.Close()
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Names of the readers in one reader group, in the order read (by name when sort is set). It
    ''' builds its own connection string with integrated security instead of GetCnString, and binds
    ''' the group ID as a parameter.
    ''' </summary>
    Public Function GetAMAGReaderNamesInGroup(ByVal server As String, ByVal readergroupid As String, Optional ByVal sort As Boolean = False) As String()

        Dim oCmd As New SqlClient.SqlCommand
        Dim oRdr As SqlClient.SqlDataReader
        Dim oCn As New SqlClient.SqlConnection
        Dim sCnBuild As New SqlClient.SqlConnectionStringBuilder

        sCnBuild.DataSource = server
        sCnBuild.InitialCatalog = "multimax"
        sCnBuild.IntegratedSecurity = True
        oCn.ConnectionString = sCnBuild.ConnectionString

        oCn.Open()
        oCmd.Connection = oCn

        oCmd.CommandText = "SELECT     ReaderTable.ReaderName, ReaderTable.ReaderID " &
            "FROM         ReaderGroupXrTable INNER JOIN " &
            "                      ReaderTable ON ReaderGroupXrTable.ReaderID = ReaderTable.ReaderID " &
            "WHERE     ReaderGroupXrTable.ReaderGroupID = @ReaderGroupID"
        oCmd.Parameters.AddWithValue("@ReaderGroupID", readergroupid)
        If sort Then oCmd.CommandText &= " order by ReaderName"
        oRdr = oCmd.ExecuteReader
        Dim al As New ArrayList

        While oRdr.Read
            al.Add(CommonDatabase.SafeNull(oRdr("ReaderName")))
        End While

        oRdr.Close()
        oCn.Close()

        Return DirectCast(al.ToArray(GetType(System.String)), String())

    End Function

    ''' <summary>
    ''' Reader ID to name for one reader group, on a connection opened and disposed here; a
    ''' duplicate ID keeps the last name read.
    ''' </summary>
    Public Function GetAMAGReadersInGroup(ByVal Server As String, ByVal ReaderGroupID As Integer) As Dictionary(Of Integer, String)
        Dim Result As New Dictionary(Of Integer, String)
        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("select ReaderName, ReaderTable.ReaderID" &
                                  " from ReaderGroupXrTable inner join ReaderTable on" &
                                  " ReaderGroupXrTable.ReaderID = ReaderTable.ReaderID" &
                                  " where ReaderGroupID = " & ReaderGroupID,
                                  cn)
                Using Rdr As SqlClient.SqlDataReader = cm.ExecuteReader
                    While Rdr.Read
                        Result(Rdr("ReaderID")) = Rdr("ReaderName")
                    End While
                End Using
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>
    ''' Reader IDs of one group on the caller's connection, which is opened if closed and left open.
    ''' </summary>
    Public Function GetAMAGReaderIDsInGroup(ByVal Cn As SqlClient.SqlConnection, ByVal ReaderGroupID As Integer) As List(Of Integer)
        Dim Result As New List(Of Integer)
        If Cn.State <> ConnectionState.Open Then Cn.Open()
        Using Cm As New SqlClient.SqlCommand("select ReaderID from ReaderGroupXrTable" &
                                  " where ReaderGroupID = " & ReaderGroupID,
                                  Cn)
            Using Rdr As SqlClient.SqlDataReader = Cm.ExecuteReader
                While Rdr.Read
                    Result.Add(Rdr("ReaderID"))
                End While
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>
    ''' Wraps the connection overload in its own connection, disposed once the list is built.
    ''' </summary>
    Public Function GetAMAGReaderIDsInGroup(ByVal Server As String, ByVal ReaderGroupID As Integer) As List(Of Integer)
        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            Return GetAMAGReaderIDsInGroup(cn, ReaderGroupID)
        End Using
    End Function

    ''' <summary>
    ''' IDs of every reader an access group reaches directly or through its reader groups, returned
    ''' as strings; the UNION removes IDs reached both ways. It builds its own integrated-security
    ''' connection string, and %accesscodeid% is rewritten to a bound parameter.
    ''' </summary>
    Public Function GetAMAGReaderIDsInAccessCode(ByVal server As String, ByVal accesscodeid As String) As String()

        Dim oCmd As New SqlClient.SqlCommand
        Dim oRdr As SqlClient.SqlDataReader
        Dim oCn As New SqlClient.SqlConnection
        Dim sCnBuild As New SqlClient.SqlConnectionStringBuilder

        sCnBuild.DataSource = server
        sCnBuild.InitialCatalog = "multimax"
        sCnBuild.IntegratedSecurity = True
        oCn.ConnectionString = sCnBuild.ConnectionString

        oCn.Open()
        oCmd.Connection = oCn

        oCmd.CommandText = "SELECT distinct     AccessGroupReaderXrTable.ReaderID " &
            "FROM         AccessGroupTable INNER JOIN " &
            "                      AccessGroupReaderXrTable ON AccessGroupTable.AccessGroupID = AccessGroupReaderXrTable.AccessGroupID " &
            "WHERE     (AccessGroupTable.AccessGroupID = %accesscodeid%) " &
            " union " &
            " SELECT distinct    ReaderGroupXrTable.ReaderID " &
            "FROM         AccessGroupTable INNER JOIN " &
            "                      AccessGroupReaderGroupXrTable ON AccessGroupTable.AccessGroupID = AccessGroupReaderGroupXrTable.AccessGroupID INNER JOIN " &
            "                      ReaderGroupXrTable ON AccessGroupReaderGroupXrTable.ReaderGroupID = ReaderGroupXrTable.ReaderGroupID " &
            "WHERE     (AccessGroupTable.AccessGroupID = %accesscodeid%)"
        oCmd.CommandText = oCmd.CommandText.Replace("%accesscodeid%", "@AccessCodeID")
        oCmd.Parameters.AddWithValue("@AccessCodeID", accesscodeid)
        oRdr = oCmd.ExecuteReader

        Dim al As New ArrayList

        While oRdr.Read
            al.Add(CommonDatabase.SafeNull(oRdr("ReaderID")))
        End While

        oRdr.Close()
        oCn.Close()

        Return DirectCast(al.ToArray(GetType(System.String)), String())

    End Function

    ''' <summary>
    ''' Distinct values of one personal-data field across cardholders, sorted, as an Object array,
    ''' on an integrated-security connection built here.
    ''' </summary>
    Public Function GetAMAGDistinctPersonalDataItems(ByVal server As String, ByVal id As Integer) As Object()

        Dim oCmd As New SqlClient.SqlCommand
        Dim oRdr As SqlClient.SqlDataReader
        Dim oCn As New SqlClient.SqlConnection
        Dim sCnBuild As New SqlClient.SqlConnectionStringBuilder

        sCnBuild.DataSource = server
        sCnBuild.InitialCatalog = "multimax"
        sCnBuild.IntegratedSecurity = True
        oCn.ConnectionString = sCnBuild.ConnectionString

        oCn.Open()
        oCmd.Connection = oCn

        oCmd.CommandText = "select distinct personaldataitem from cardholderpersonaldataxrtable where personaldataid = " & id & " order by personaldataitem"
        oRdr = oCmd.ExecuteReader

        Dim al As New ArrayList

        While oRdr.Read
            al.Add(oRdr("PersonalDataItem"))
        End While

        oRdr.Close()
        oCn.Close()

        Return al.ToArray

    End Function

#Region "MagstripeDecode"

    ''' <summary>
    ''' Splits the 12 decoded digits into two 6-digit fields with leading zeros removed, each '0'
    ''' when empty. Example: '001234005678' gives '1234' and '5678'. When decoding fails
    ''' MagstripeDecode returns 0 and both fields become '0'.
    ''' </summary>
    Public Function MagstripeDecodeFields(RawBytes() As Byte) As String()
        Dim Result(1) As String
        Dim Temp = MagstripeDecode(RawBytes)
        ' Temp is a string compared with the number 0, so the comparison is numeric: the failure
        ' value and all-zero digits both skip the split.
        If Temp <> 0 Then
            Result(0) = Temp.Substring(0, 6).TrimStart("0"c)
            Result(1) = Temp.Substring(6, 6).TrimStart("0"c)
        End If
        If Result(0) = "" Then Result(0) = 0
        If Result(1) = "" Then Result(1) = 0
        Return Result
    End Function

    ''' <summary>
    ''' Looks for a 12-digit number behind a ';' character in the bit stream of the raw bytes.
    ''' Forward reading is tried at bit offsets 0 to 3, then backward reading from 4 to 8 bits
    ''' before the end; the first attempt giving ';' and 12 numeric characters wins. Nothing found
    ''' returns 0, which the String result holds as '0'.
    ''' </summary>
    Public Function MagstripeDecode(RawBytes() As Byte) As String
        Try
            Dim Binary As New StringBuilder
            For Each b As Byte In RawBytes
                ' Each byte becomes 8 bits, most significant first, so the string holds every bit
                ' in order.
                Binary.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
            Next
            Dim BinaryStr = Binary.ToString
            Dim Result As String
            For i = 0 To 3
                Try
                    Result = MagstripeDecodeForward(BinaryStr, i)
                    ' A 4-bit value of 11 shows up as ';' since each value v is written as Chr(v +
                    ' 48); values 10 to 15 give non-digits that fail IsNumeric.
                    If Result(0) = ";" Then
                        ' Substring throws when fewer than 12 characters follow; the Catch moves
                        ' on to the next offset.
                        Result = Result.Substring(1, 12)
                        If IsNumeric(Result) Then Return Result
                    End If
                Catch ex As Exception
                End Try
            Next
            For i = 4 To 8
                Try
                    Result = MagstripeDecodeReverse(BinaryStr, i)
                    If Result(0) = ";" Then
                        Result = Result.Substring(1, 12)
                        If IsNumeric(Result) Then Return Result
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads 5-bit groups from Start_, keeping the first 4 bits of each, reversed so the first bit
    ''' is least significant, and writes each value v as Chr(v + 48). Example: bits 11010 give 1101,
    ''' reversed 1011 = 11, written ';'. The loop bound keeps the last 4-bit read inside the string.
    ''' </summary>
    Public Function MagstripeDecodeForward(Binary As String, Start_ As Integer) As String
        Dim Result As New StringBuilder
        Dim BCD As Integer
        For i As Integer = Start_ To Binary.Length - 4 Step 5
            BCD = Convert.ToInt32(Common.ReverseString(Binary.Substring(i, 4)), 2)
            Result.Append(Chr(BCD + 48))
        Next
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Reads the same groups from the end backwards, 5 bits apart; reading backwards already
    ''' reverses bit order, so the 4 bits are used as they stand. Start_ must be at least 4, since
    ''' Substring(i, 4) with i = Length - Start_ needs 4 bits left. Example: 80 bits with Start_ 4
    ''' read bits 76 to 79 first.
    ''' </summary>
    Public Function MagstripeDecodeReverse(Binary As String, Start_ As Integer) As String
        Dim Result As New StringBuilder
        Dim BCD As Integer
        For i As Integer = Binary.Length - Start_ To 0 Step -5
            BCD = Convert.ToInt32(Binary.Substring(i, 4), 2)
            Result.Append(Chr(BCD + 48))
        Next
        Return Result.ToString
    End Function

#End Region

    ''' <summary>
    ''' A threat level with its name, database colour and a readable named colour. The parameterised
    ''' constructor looks the readable colour up in ThreatLevelColorsReadable, so a level outside 1
    ''' to 5 throws KeyNotFoundException there.
    ''' </summary>
    Public Class ThreatLevelClass

        Public Sub New()
        End Sub

        Public Sub New(Name_ As String, ThreatLevel_ As Integer, Color_ As Color)
            Name = Name_
            ThreatLevel = ThreatLevel_
            Color = Color_
            ColorReadable = ThreatLevelColorsReadable(ThreatLevel_)
            ' ARGB integer of the readable colour, kept alongside it.
            ColorReadableInt = ColorReadable.ToArgb
        End Sub

        Public Name As String
        Public ThreatLevel As Integer
        Public Color As Color
        Public ColorReadable As Color
        Public ColorReadableInt As Integer

    End Class

    ''' <summary>
    ''' Cache keyed by threat level, filled by GetThreatLevels; entries are overwritten on reload,
    ''' never removed.
    ''' </summary>
    Public ThreatLevels As New Dictionary(Of Integer, ThreatLevelClass)

    Public ThreatLevelColorsReadable As New Dictionary(Of Integer, Color) From {
        {1, Color.Green},
        {2, Color.Blue},
        {3, Color.Yellow},
        {4, Color.DarkOrange},
        {5, Color.Red}
        }

    ''' <summary>
    ''' Loads every row of ThreatConditionTable into ThreatLevels, converting the stored Colour with
    ''' Common.BGRToColor.
    ''' </summary>
    Public Sub GetThreatLevels(ByVal Server As String)

        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
        Dim cm As New SqlClient.SqlCommand("select * from ThreatConditionTable", cn)

        cn.Open()
        Dim Rdr As SqlClient.SqlDataReader = cm.ExecuteReader
        While Rdr.Read
            ThreatLevels(Rdr("ThreatLevel")) = New ThreatLevelClass(Rdr("Name"), Rdr("ThreatLevel"), Common.BGRToColor(Rdr("Colour")))
        End While
        Rdr.Close()
        cn.Close()

    End Sub

    ''' <summary>
    ''' Reads the current level from GeneralInformationTable. With a filled cache the level must be
    ''' one of its keys; with an empty cache a default entry named 'Threat Level n' is built from
    ''' the readable colour, so the level must be 1 to 5. No row returns Nothing.
    ''' </summary>
    Public Function GetThreatLevel(ByVal Server As String) As ThreatLevelClass
        Dim cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
        Dim cm As New SqlClient.SqlCommand("select ThreatLevel from GeneralInformationTable", cn)

        cn.Open()
        Dim Rdr As SqlClient.SqlDataReader = cm.ExecuteReader
        Dim Result As ThreatLevelClass
        If Rdr.Read Then
            Dim ThreatLevel As Integer = Rdr("ThreatLevel")
            If ThreatLevels.Count Then
                Result = ThreatLevels(ThreatLevel)
            Else
                Result = New ThreatLevelClass("Threat Level " & ThreatLevel, ThreatLevel, ThreatLevelColorsReadable(ThreatLevel))
            End If
        End If
        Rdr.Close()
        cn.Close()
        Return Result
    End Function

    ''' <summary>
    ''' Copies VisitorMaxDaysEnabled, VisitorMaxDays, AdvanceRetardCheck, ShowMultipleCards, the ARN
    ''' prefix and the PIN length into module fields. A missing or zero PIN length becomes 4,
    ''' because ExecuteScalar's Nothing converts to 0.
    ''' </summary>
    Public Sub GetSymmetryPreferences(ByVal Server As String)
        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            Using cm As New SqlClient.SqlCommand("select VisitorMaximumNoOfDaysEnabled, VisitorMaximumNoOfDays, AdvanceRetardCheck, ShowMultipleCards" &
                                      " from PreferencesTable", cn)
                cn.Open()
                Using rdr As SqlClient.SqlDataReader = cm.ExecuteReader
                    If rdr.Read Then
                        VisitorMaxDaysEnabled = rdr("VisitorMaximumNoOfDaysEnabled")
                        VisitorMaxDays = rdr("VisitorMaximumNoOfDays")
                        AdvanceRetardCheck = rdr("AdvanceRetardCheck")
                        ShowMultipleCards = rdr("ShowMultipleCards")
                    End If
                End Using
                cm.CommandText = "select SSNDigits from SystemAttributeTable"
                ' SSNDigits feeds ARNPrefix; with no row it becomes 0, which makes GetARN's range
                ' 1 to 99,999,999.
                ARNPrefix = cm.ExecuteScalar
                cm.CommandText = "select ItemState from PreferencesPropBagTable where ItemType = 'PINCodeLength'"
                PINCodeLength = cm.ExecuteScalar
                If PINCodeLength = 0 Then PINCodeLength = 4
            End Using
        End Using
    End Sub

    Public VisitorMaxDaysEnabled As Boolean
    Public VisitorMaxDays As Integer

    Public AdvanceRetardCheck As Boolean
    Public ShowMultipleCards As Boolean

    ''' <summary>
    ''' Defaults used until GetSymmetryPreferences runs.
    ''' </summary>
    Public ARNPrefix As Integer = 888
    Public PINCodeLength As Integer = 4

    ''' <summary>
    ''' Asks the NextSSNQuery procedure for a number in the range set by ARNPrefix: the prefix
    ''' padded to nine digits with zeros, plus one, up to the prefix padded with nines. Example: 888
    ''' gives 888000001 to 888999999. Parameters are added without clearing, so the command must not
    ''' already hold these names.
    ''' </summary>
    Public Function GetARN(ByVal DC As SqlClient.SqlCommand) As Integer

        ' get first and last for the prefix
        Dim sFirstSSN As Integer, sLastSSN As Integer
        ' create the starting first and last ssn
        sFirstSSN = CInt(ARNPrefix.ToString.PadRight(9, "0"c)) + 1
        sLastSSN = CInt(ARNPrefix.ToString.PadRight(9, "9"c))

        DC.CommandType = CommandType.StoredProcedure
        DC.CommandText = "NextSSNQuery"
        DC.Parameters.Add("@FirstSSNParam", SqlDbType.Int)
        DC.Parameters.Add("@LastSSNParam", SqlDbType.Int)
        DC.Parameters("@FirstSSNParam").Value = sFirstSSN
        DC.Parameters("@LastSSNParam").Value = sLastSSN

        Return DC.ExecuteScalar

    End Function

    ''' <summary>
    ''' Opens a connection for the command overload; an empty server name throws before anything is
    ''' tried.
    ''' </summary>
    Public Function GetARN(ByVal Server As String) As Integer
        If Server = "" Then Throw New Exception("No PACS. Can't Get ARN.")
        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("", cn)
                Return GetARN(cm)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Asks NextCredentialCodeQuery for a credential number for CardNumber with an upper limit of
    ''' 999999; like GetARN it adds parameters to the caller's command without clearing.
    ''' </summary>
    Public Function GetCredentialNumber(ByVal DC As SqlClient.SqlCommand, ByVal CardNumber As Integer) As Integer

        DC.CommandType = CommandType.StoredProcedure
        DC.CommandText = "NextCredentialCodeQuery"
        DC.Parameters.Add("@CardNumberParam", SqlDbType.Int)
        DC.Parameters.Add("@MaxCredentialParam", SqlDbType.Int)
        DC.Parameters("@CardNumberParam").Value = CardNumber
        DC.Parameters("@MaxCredentialParam").Value = 999999

        Return DC.ExecuteScalar

    End Function

    ''' <summary>
    ''' Connection-owning overload; an empty server name throws before anything is tried.
    ''' </summary>
    Public Function GetCredentialNumber(ByVal Server As String, ByVal CardNumber As Integer) As Integer
        If Server = "" Then Throw New Exception("No PACS. Can't Get Credential Number.")
        Using cn As New SqlClient.SqlConnection(CommonDatabase.GetCnString(Server, "multimax", False, False, "", "", 15, False))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("", cn)
                Return GetCredentialNumber(cm, CardNumber)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Trims a value and cuts it to the length of its field, chosen from the lower-cased field
    ''' name: 40 for names, personal data and a few fixed fields, 128 for employeereference, 10 for
    ''' pin, no limit otherwise. Example: 'FirstName' contains 'name', so a 50-character value keeps
    ''' its first 40.
    ''' </summary>
    Public Function TrimField(ByVal FieldName As String, ByVal FieldValue As String) As String

        Dim sTempField As String = CommonDatabase.SafeNull(FieldValue).Trim

        ' A value of exactly one space is kept as is instead of being trimmed to empty.
        If FieldValue = " " Then sTempField = FieldValue

        FieldName = FieldName.ToLower

        Dim lMaxLength As Integer = 0

        If FieldName.Contains("name") _
            OrElse FieldName.Contains("personaldata") _
            OrElse FieldName = "initlet" _
            OrElse FieldName = "inactivecomment" _
            OrElse FieldName = "cardidentifier" Then lMaxLength = 40

        If FieldName = "employeereference" Then lMaxLength = 128

        If FieldName = "pin" Then lMaxLength = 10

        ' A length of 0 means no limit, and Left leaves shorter values unchanged.
        If lMaxLength Then
            If sTempField.Length > lMaxLength Then sTempField = Left(sTempField, lMaxLength)
        End If

        Return sTempField

    End Function

End Module
