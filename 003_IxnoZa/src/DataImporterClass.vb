' Queues card-holder import records and drives each one through a polled state machine. Each
' record is written into an import database, where the worker waits for the importer to set a
' RecordStatus; it then looks up the resulting card and applies flags, notes, note attachments and
' fingerprint data in the main database. Callers build a DataImport with CreateImport, fill its
' Fields and pass it to AddImport. StartWorker launches one pool-thread loop that reopens both
' connections each cycle and advances every unfinished import while holding DataImportsLock. With
' DirectImport set, ProcessDirectImport writes card-holder, card, image, personal-data and access
' rows straight into the main database, for most requests in place of the import-table insert.
' Stalled imports are serialized to disk and reloaded at the next start, ClearImports prunes
' finished entries from memory and from the import tables, and progress reaches callers only
' through the events.
Imports System.Data.SqlClient
Imports GalderoUtilities
Imports System.Threading
Imports System.Text

''' <summary>
''' One instance owns the queue, its lock, the worker loop and the cached system parameters. The
''' worker reads the public settings such as Server, DirectImport and Timeout during each cycle, so
''' a change applies from the next pass.
''' </summary>
Public Class DataImporterClass
    ''' <summary>
    ''' Life cycle of one import as the worker moves it: Creating_Import, Getting_Import_Status,
    ''' Getting_CardID, SettingFlags, Adding_Notes, Adding_NotesFile, Adding_CardFingerprint and
    ''' Complete. Complete, Fatal_Error, Timeout and Cleared are the end states that
    ''' GetUnfinishedImports and WaitForImport stop on. Cleared is set only just before
    ''' ClearImportsThread drops the entry from the list. A successful direct import jumps from
    ''' Creating_Import straight to Adding_Notes.
    ''' </summary>
    Public Enum ImportStatus
        Creating_Import
        Getting_Import_Status
        Deactivating
        Getting_CardID
        Adding_Notes
        Adding_NotesFile
        Fatal_Error
        Complete
        Timeout
        SettingFlags
        Adding_CardFingerprint
        Cleared
    End Enum
    ''' <summary>
    ''' Unknown until DetectSystemParameters inspects the DataImportTable columns, and the worker
    ''' re-runs detection while it stays Unknown. HSE makes the worker derive CardType from the
    ''' CardFormat field. It also switches card lookup and direct card creation to the
    ''' credential-based fields.
    ''' </summary>
    Public Enum SMSInstallationTypeEnum
        Unknown = -1
        Standard = 0
        HSE = 1
    End Enum
    ''' <summary>
    ''' Written as the numeric CardFormat value when ProcessDirectImport creates a card row. It also
    ''' chooses between the two number-building rules there and in GetCardID.
    ''' </summary>
    Public Enum CardTypeEnum
        NonPIV = 0
        PIV = 1
    End Enum
    ''' <summary>
    ''' The numeric values are what goes into the RecordRequest column, so they must match the codes
    ''' the importer expects. They are not in declaration order (Reactivate is 5, RemoveAccessRight
    ''' 6), so nothing should rely on member order.
    ''' </summary>
    Public Enum RecordRequests
        AddModify = 0
        Modify = 1
        MakeInactive = 2
        AddAccessRight = 3
        RemoveAllAccessRights = 4
        RemoveAccessRight = 6
        Reactivate = 5
        Delete = 42
        AddModifyMultipleCards = 72
    End Enum
    ''' <summary>
    ''' Codes the importer writes back into RecordStatus; they are also the keys of MessageTable and
    ''' Messages. 0 means still pending, 1 means success, and any other value counts as a failure
    ''' unless ErrorRecordStatusesToIgnore lists it for the request. ProcessDirectImport reuses
    ''' these codes by throwing an exception whose message is the number, which its handler turns
    ''' back into RecordStatus. The numbering has gaps, so a code read from the database may match
    ''' no member.
    ''' </summary>
    Public Enum RecordStatuses
        The_record_has_not_been_imported_yet = 0
        The_record_has_been_successfully_imported = 1
        The_mandatory_fields_have_not_been_specified_in_this_record = 2
        Could_not_find_the_specified_record_in_the_database = 4
        The_format_of_this_record_is_incorrect = 5
        This_record_has_an_encryption_error = 6
        A_general_error_has_occurred_on_this_record = 7
        Cannot_add_this_card_as_it_already_exists_in_the_database = 8
        The_specified_credential_issue_level_is_out_of_range = 9
        The_specified__PIN_is_out_of_range = 10
        The_specified_company_is_not_defined_in_the_database = 11
        The_specified_reader_group_is_not_defined_in_the_database = 12
        The_specified_time_code_is_not_defined_in_the_database = 13
        The_specified_expiry_date_is_before_the_active_date = 14
        An_unknown_record_request_has_been_specified = 15
        The_card_holders_face_image_file_could_not_be_found = 16
        The_card_holders_signature_image_file_could_not_be_found = 17
        The_specified_customer_code_is_not_valid_for_this_company = 18
        More_than_one_customer_code_exists_for_the_selected_company = 19
        More_than_one_company_exists_for_the_selected_customer_code = 20
        The_specified_card_number_is_out_of_range = 21
        The_specified_credential_number_is_out_of_range = 22
        The_specified_system_code_is_not_valid_for_this_installation = 23
        The_specified_badge_format_ID_is_not_valid_for_the_specified_company = 24
        The_card_number_needs_to_be_specified_for_this_system = 25
        The_employee_reference_has_not_been_supplied_or_it_already_exists_in_the_database = 26
        Cannot_add_Reader_Group_without_Timecode = 27
        The_reader_group_and_time_code_already_exist = 28
        Mandatory_personal_data_not_set = 30
        The_specified_reader_is_not_defined_in_the_database = 31
        The_specified_access_code_is_not_defined_in_the_database = 32
        Cannot_add_Reader_without_Timecode = 33
        The_reader_and_time_code_already_exist = 34
        There_is_an_acccess_code_conflict = 35
        The_access_code_already_exists = 36
        One_or_more_GSC_fields_are_out_of_range = 37
        The_specified_card_is_used_in_a_conditional_command = 38
        Card_does_not_meet_personal_data_requirements = 40
        Active_and_Expiry_dates_have_not_been_specified = 41
        The_specified_Card_Usage_Remaining_is_out_of_range = 42
        The_specified_IDS_Code_is_out_of_range = 43
        The_specified_Area_is_not_defined_in_the_database = 44
        The_Area_already_exists = 46
        Import_failed_to_identify_unique_card_holder = 47
        Multiple_cards_per_card_holder_not_enabled = 48
        The_specified_Deactivate_At_Threat_Level_is_out_of_range = 49
        The_specified_Card_Format_is_out_of_range = 50
        Unused = 51
        No_available_card_or_credential_number_for_auto_assignment_of_CMV_card = 52
        Invalid_Card_Identifier = 53
        The_Keycard_Holder_and_Executive_Card_options_are_mutually_exclusive = 54
        The_IDS_Code_must_be_unique = 55
    End Enum
    ''' <summary>
    ''' Polled at the top of each worker cycle, so the cycle already running, including its database
    ''' work, finishes before the loop ends.
    ''' </summary>
    Public StopIt As Boolean
    ''' <summary>
    ''' Server name used to build both connection strings. While it is empty, the worker only sleeps
    ''' and ClearImportsThread returns at once. It is also the file extension of saved imports, so
    ''' each server sees only its own saved files.
    ''' </summary>
    Public Server As String
    ''' <summary>
    ''' Queue of imports in processing order, with priority imports at the front. Every read and
    ''' write of the list in this class happens inside SyncLock DataImportsLock. Finished entries
    ''' stay in the list until ClearImportsThread removes them.
    ''' </summary>
    Public DataImports As New List(Of DataImport)
    Public DataImportsLock As New Object
    ''' <summary>
    ''' Set by AddImportNoThread and ClearImportsThread before they wait for the lock. The worker
    ''' checks it before each import and leaves its item loop when it is set, which ends the cycle
    ''' early and frees the lock. Imports not reached are picked up on the next cycle.
    ''' </summary>
    Public Pause As Boolean
    ''' <summary>
    ''' Both the worker's Getting_Import_Status step and GetImportStatus consult this public
    ''' dictionary, so entries added after construction apply from the next status read.
    ''' </summary>
    Public Sub New()
        ' The_access_code_already_exists on AddAccessRight is treated as success.
        ' Further entries per request type go in this dictionary.
        ErrorRecordStatusesToIgnore(RecordRequests.AddAccessRight) = New List(Of Integer) From {RecordStatuses.The_access_code_already_exists}
    End Sub
    ''' <summary>
    ''' Runs Worker on a pool thread; the loop first loads saved imports when SaveImports is set,
    ''' then cycles until StopIt. StopIt is not reset here, so restarting after StopWorker needs
    ''' StopIt set back to False first.
    ''' </summary>
    Public Sub StartWorker()
        ThreadPool.QueueUserWorkItem(AddressOf Worker)
    End Sub
    ''' <summary>
    ''' Only raises the flag and returns without waiting; the worker notices it once its current
    ''' cycle is over.
    ''' </summary>
    Public Sub StopWorker()
        StopIt = True
    End Sub
    ''' <summary>
    ''' When set, ConvertImportToSQL reads the card's stored personal data once. It then gives every
    ''' mandatory personal-data field that is blank both in the database and in Fields a single
    ''' space, so the column is not left empty.
    ''' </summary>
    Public AutoMandatoryPDF As Boolean
    ''' <summary>
    ''' When set, ConvertImportToSQL removes BadgeFormatID from Fields for an existing card whose
    ''' stored badge format differs, so the import does not change the card's format.
    ''' </summary>
    Public AutoDontReplaceBadgeFormat As Boolean
    ''' <summary>
    ''' Request types mapped to RecordStatus codes that count as success for that request instead of
    ''' as a failure.
    ''' </summary>
    Public ErrorRecordStatusesToIgnore As New Dictionary(Of RecordRequests, List(Of Integer))
    ''' <summary>
    ''' SQL text spliced into the fingerprint insert in place of a hex literal when no fingerprint
    ''' bytes remain; the default yields a SQL NULL.
    ''' </summary>
    Public FingerprintNullValue As String = "null"
    ''' <summary>
    ''' One queued record: the column values to import, options for flags, notes and fingerprints,
    ''' and the progress the worker writes back. The class is serialized with DataContractSerializer
    ''' when an import stalls, so its fields, including Fields and the byte arrays, go into the
    ''' saved file.
    ''' </summary>
    <Serializable>
    Public Class DataImport
        ''' <summary>
        ''' Selects the Visitor-prefixed import tables, the visitor notes screen and the visitor
        ''' mandatory personal-data lists instead of the card-holder ones.
        ''' </summary>
        Public Visitor As Boolean
        Public CardType As CardTypeEnum
        ''' <summary>
        ''' Maps import column names to values. Each key becomes a bracketed column in the
        ''' DataImportTable insert and each value a quoted string, so a key with no matching column
        ''' makes that insert fail. Direct imports read specific keys such as CardNumber, CompanyID
        ''' and PersonalData1 to PersonalData50.
        ''' </summary>
        Public Fields As New Dictionary(Of String, String)
        ''' <summary>
        ''' Priority imports are inserted at index 0, so they run before everything already queued;
        ''' two priority imports end up in reverse order of arrival.
        ''' </summary>
        Public Priority As Boolean
        Public RecordRequest As RecordRequests
        ''' <summary>
        ''' Face and Signature bytes go into the image import tables as binary literals. When either
        ''' one is present, the main import row is inserted without RecordStatus and gets
        ''' RecordStatus 0 only after the image rows exist.
        ''' </summary>
        Public Face() As Byte
        Public Signature() As Byte
        ''' <summary>
        ''' Notes is the body placed between ---Start and ---End lines carrying NotesTitle,
        ''' replacing an earlier block with the same title in the card's notes. When NotesBytes is
        ''' set, it is written unchanged and this merging is skipped.
        ''' </summary>
        Public Notes As String
        Public NotesTitle As String
        Public NotesBytes() As Byte
        ''' <summary>
        ''' The attachment content, stored under NotesFilename plus "." plus NotesFilenameExtension.
        ''' An existing attachment on the same notes row with the same extension is overwritten.
        ''' </summary>
        Public NotesFile() As Byte
        Public NotesFilename As String
        Public NotesFilenameExtension As String
        ''' <summary>
        ''' Applied in the SettingFlags step once the card is found. Set and Clear of the same flag
        ''' can both be given; the clear runs second, so it wins. Batch printing and Lost are
        ''' matched by CardInfoID, Stop and Card Watch by CardID.
        ''' </summary>
        Public SetBatchPrintingFlag As Boolean
        Public SetStopFlag As Boolean
        Public SetCardWatchFlag As Boolean
        Public SetLostFlag As Boolean
        Public ClearStopFlag As Boolean
        Public ClearCardWatchFlag As Boolean
        Public ClearLostFlag As Boolean
        ''' <summary>
        ''' Written to CardInfoTable.InactivatedBy in the SettingFlags step; 0 leaves the column
        ''' unchanged.
        ''' </summary>
        Public InactivatedBy As Integer
        ''' <summary>
        ''' In the fingerprint step, also deletes every Card row whose CardHolderId equals
        ''' CardInfoID before the new row is inserted.
        ''' </summary>
        Public ClearCardTableByCardInfoID As Boolean
        ''' <summary>
        ''' True once the import has been written to disk; DeleteImport only looks for a file when
        ''' this is set. SaveImport sets it before serializing, so a reloaded copy still has its
        ''' file removed when it ends.
        ''' </summary>
        Public Saved As Boolean
        Public DirectImportAlsoCreateDataImport As Boolean
        Public CardFingerprint As CardFingerprint
        ''' <summary>
        ''' Free text placed after the GUID in every log line for this import.
        ''' </summary>
        Public Tag As String
        Public PrintBadgeFormatID As Integer
        ''' <summary>
        ''' Cached copy of the LastName field. The getter copies Fields("LastName") on first read
        ''' while the cache is empty, so once a non-empty value is cached, later changes to the
        ''' field are not seen. Setting the property does not change Fields.
        ''' </summary>
        Private mLastName As String = ""
        Public Property LastName As String
            Get
                If mLastName = "" AndAlso Fields.ContainsKey("LastName") Then
                    mLastName = Fields("LastName")
                End If
                Return mLastName
            End Get
            Set(value As String)
                mLastName = value
            End Set
        End Property
        ''' <summary>
        ''' Same lazy copy as LastName, taken from Fields("FirstName").
        ''' </summary>
        Private mFirstName As String = ""
        Public Property FirstName As String
            Get
                If mFirstName = "" AndAlso Fields.ContainsKey("FirstName") Then
                    mFirstName = Fields("FirstName")
                End If
                Return mFirstName
            End Get
            Set(value As String)
                mFirstName = value
            End Set
        End Property
        ''' <summary>
        ''' 0 means not yet known; the getter then converts Fields("CompanyID") to an Integer, which
        ''' throws on a non-numeric value. GetCardID sets it from the database, and the notes insert
        ''' writes it.
        ''' </summary>
        Private mCompanyID As Integer
        Public Property CompanyID As Integer
            Get
                If mCompanyID = 0 AndAlso Fields.ContainsKey("CompanyID") Then
                    mCompanyID = Fields("CompanyID")
                End If
                Return mCompanyID
            End Get
            Set(value As Integer)
                mCompanyID = value
            End Set
        End Property
        ''' <summary>
        ''' True only when the key exists and its value is not empty. Direct-import updates use it
        ''' so that a blank field leaves the stored column unchanged.
        ''' </summary>
        Public Function HasValue(FieldName As String) As Boolean
            If Fields.ContainsKey(FieldName) AndAlso Fields(FieldName) <> "" Then Return True
        End Function
        ''' <summary>
        ''' Returns the field as an Integer, for example "12" gives 12. A missing or blank field
        ''' falls through to the function's default of 0, which the access-right code reads as "not
        ''' given"; a non-numeric value makes CInt throw.
        ''' </summary>
        Public Function GetValueInt(FieldName As String) As Integer
            If Fields.ContainsKey(FieldName) AndAlso Fields(FieldName) <> "" Then Return CInt(Fields(FieldName))
        End Function

        ''' <summary>
        ''' Written as BatchReference in every import row for this import, used to find those rows
        ''' again, and used as the saved file name.
        ''' </summary>
        Public GUID As Guid
        ''' <summary>
        ''' LastActivityDate is reset whenever a step makes progress. The 60-second missing-row
        ''' check, the 30-second CardID check, TimeoutStalled, Timeout and the four-hour clear all
        ''' measure from it.
        ''' </summary>
        Public CreationDate As Date
        Public LastActivityDate As Date
        ''' <summary>
        ''' When set, ConvertImportToSQL calls the NextCredentialCodeQuery stored procedure, stores
        ''' the result in CredentialNumberFromStoredProcedure and raises CredentialNumberPopulated.
        ''' This class does not put the number into Fields.
        ''' </summary>
        Public AutoCredentialNumber As Boolean
        Public CredentialNumberFromStoredProcedure As Integer
        ''' <summary>
        ''' -1 until a status is read; GetImportStatus treats -1 like 0 and keeps polling.
        ''' </summary>
        Public RecordStatus As Integer = -1
        Public RecordStatusMessage As String
        ''' <summary>
        ''' Identity of the DataImportTable row, returned by scope_identity. It links the face and
        ''' signature rows and is the key ClearImportsThread deletes by; it stays 0 for direct
        ''' imports that never insert a row.
        ''' </summary>
        Public RecordCount As Integer
        Public FaceRecordCount As Integer
        Public SignatureRecordCount As Integer
        ''' <summary>
        ''' Written by the worker and ClearImportsThread, and read without the lock by
        ''' WaitForImport.
        ''' </summary>
        Public Status As ImportStatus
        ''' <summary>
        ''' 0 means not found yet. Set by ProcessDirectImport or GetCardID, and needed before flags,
        ''' notes and fingerprints are written.
        ''' </summary>
        Public CardID As Integer
        Public CardInfoID As Integer
        Public NotesID As Integer
        Public NotesFilesID
        Public CardNumber As Integer
        Public CustomerCodeNumber As Integer
        ''' <summary>
        ''' CheckExisting fills ExistingPDF (field name to stored value) and ExistingBadgeFormatID
        ''' once and then sets ExistingChecked, so repeated conversions do not query again.
        ''' </summary>
        Public ExistingChecked As Boolean
        Public ExistingPDF As New Dictionary(Of String, String)
        Public ExistingBadgeFormatID As Integer
    End Class
    <Serializable>
    Public Class CardFingerprint
        Public cardId As Integer
        Public cardType As Integer
        Public cardIdentifier As String
        Public fingerPrints() As Byte
        Public enterDate As Date
    End Class
    ''' <summary>
    ''' Each import gets a fresh GUID because it is the BatchReference that ties the import rows to
    ''' this object. Both dates start now, so the timeouts count from creation.
    ''' </summary>
    Public Function CreateImport() As DataImport
        Return New DataImport With {
            .GUID = Guid.NewGuid,
            .CreationDate = Now,
            .LastActivityDate = Now}
    End Function
    ''' <summary>
    ''' Changed is raised when a worker pass leaves an import in a different state, when
    ''' ClearImportsThread marks it Cleared, and when LoadImports restores it. The handlers run on
    ''' pool threads, and in the first two cases while DataImportsLock is held.
    ''' </summary>
    Public Event Changed(Import As DataImport)
    Public Event CredentialNumberPopulated(Import As DataImport)
    ''' <summary>
    ''' Raised when the importer's result first moves an import out of Getting_Import_Status,
    ''' whether to Getting_CardID, Complete or Fatal_Error.
    ''' </summary>
    Public Event InitialImportComplete(Import As DataImport)
    Public Event Err(Ex As Exception)
    Public Event Log(Message As String)
    Public Event AllImportsCleared()
    ''' <summary>
    ''' Raised on every cycle in which an import has sat in Getting_Import_Status for more than
    ''' TimeoutStalled seconds since its last activity.
    ''' </summary>
    Public Event ImportStalled(Import As DataImport)
    ''' <summary>
    ''' Starts at Date.MinValue, so the first cycle with unfinished work requests a clear. After
    ''' that, the worker requests another clear once five minutes have passed since the last clear
    ''' finished.
    ''' </summary>
    Private LastClearSuccessfulDate As Date
    ''' <summary>
    ''' Packs the three clear options into one value because QueueUserWorkItem passes a single state
    ''' argument to the thread method.
    ''' </summary>
    Public Structure ClearImportsParameters
        Public All As Boolean
        Public Manual As Boolean
        Public Past As Boolean
    End Structure
    ''' <summary>
    ''' Queues the insert on a pool thread so the caller does not wait for DataImportsLock, which
    ''' the worker holds for a whole cycle. Imports added this way may reach the list in a different
    ''' order than the calls were made.
    ''' </summary>
    Public Sub AddImport(Import As DataImport)
        ThreadPool.QueueUserWorkItem(AddressOf AddImportNoThread, Import)
    End Sub
    ''' <summary>
    ''' Adds to the queue on the calling thread. Setting Pause first makes the worker stop walking
    ''' the list at its next import, so this call gets the lock sooner.
    ''' </summary>
    Public Sub AddImportNoThread(Import As DataImport)
        Pause = True
        SyncLock DataImportsLock
            If Import.Priority Then
                DataImports.Insert(0, Import)
            Else
                DataImports.Add(Import)
            End If
        End SyncLock
        Pause = False
    End Sub
    ''' <summary>
    ''' Requests a clear on a pool thread. All removes every in-memory import whatever its state;
    ''' otherwise only Complete imports go, and only if idle for four hours or Manual is set. Past
    ''' deletes from the import tables wholesale instead of deleting only the removed imports' rows.
    ''' </summary>
    Public Sub ClearImports(All As Boolean, Manual As Boolean, Past As Boolean)
        Dim Parameters As New ClearImportsParameters
        Parameters.All = All
        Parameters.Manual = Manual
        Parameters.Past = Past
        ThreadPool.QueueUserWorkItem(AddressOf ClearImportsThread, Parameters)
    End Sub
    ''' <summary>
    ''' Drops finished imports from the list and collects their RecordCount values, separately for
    ''' card holders and visitors. It then deletes the matching import-database rows unless
    ''' KeepImportedSQL is set. It opens its own connection because it runs apart from the worker.
    ''' </summary>
    Public Sub ClearImportsThread(ClearImportsParameters As ClearImportsParameters)
        If Server = "" Then Exit Sub

        Pause = True
        Dim RecordCounts As New StringBuilder
        Dim VisitorRecordCounts As New StringBuilder

        SyncLock DataImportsLock

            ' Walks backwards so RemoveAt does not shift items still to be visited.
            For n = DataImports.Count - 1 To 0 Step -1

                ' Example: with All and Manual both False, a Complete import last active five
                ' hours ago is removed and one active two hours ago stays. A Fatal_Error or
                ' Timeout import stays however old it is.
                If ClearImportsParameters.All OrElse (DataImports(n).Status = ImportStatus.Complete AndAlso (
                                             DateDiff(DateInterval.Hour, DataImports(n).LastActivityDate, Now) >= 4 OrElse
                                             ClearImportsParameters.Manual)) Then

                    ' Changed is raised with the Cleared state before the entry leaves the list,
                    ' so listeners learn of the removal.
                    DataImports(n).Status = ImportStatus.Cleared
                    RaiseEvent Changed(DataImports(n))

                    If DataImports(n).Visitor Then
                        If VisitorRecordCounts.Length <> 0 Then VisitorRecordCounts.Append(",")
                        ' Visitor RecordCount values are kept in their own list because visitor
                        ' rows live in the Visitor-prefixed tables.
                        VisitorRecordCounts.Append(DataImports(n).RecordCount)
                    Else
                        If RecordCounts.Length <> 0 Then RecordCounts.Append(",")
                        RecordCounts.Append(DataImports(n).RecordCount)
                    End If
                    DataImports.RemoveAt(n)
                End If
            Next
        End SyncLock


        Pause = False

        ' With KeepImportedSQL set, the in-memory entries are still removed, but their import rows
        ' stay in the database.
        If Not KeepImportedSQL Then
            Dim cn As New SqlConnection(GetCnString(Server, "multimaxImport", False, False, "", "", 15, False))
            Dim DC As New SqlCommand("", cn)

            Try
                ' Each table is cleared both under this name and with the Visitor prefix.
                Dim TableNames = {"DataImportTable", "CardFaceImportTable", "CardSignatureImportTable"}

                ' Past ignores the collected RecordCount lists and deletes every image row.
                ' DataImportTable rows are deleted only when RecordStatus is 1, unless All is also
                ' set, in which case every row goes in both the card-holder and visitor tables.
                If ClearImportsParameters.Past Then
                    cn.Open()
                    For Each TableName In TableNames
                        DC.CommandText = "delete from " + TableName

                        If TableName = "DataImportTable" AndAlso Not ClearImportsParameters.All Then
                            DC.CommandText += " where RecordStatus=1"
                        End If

                        DC.ExecuteNonQuery()

                        DC.CommandText = "delete from Visitor" + TableName

                        If TableName = "DataImportTable" AndAlso Not ClearImportsParameters.All Then
                            DC.CommandText += " where RecordStatus=1"
                        End If

                        DC.ExecuteNonQuery()
                    Next

                    Log_("Cleared past imports from database")
                Else
                    ' Opens the connection only when at least one import was removed from memory.
                    If RecordCounts.Length <> 0 OrElse
                            VisitorRecordCounts.Length <> 0 Then

                        cn.Open()

                        If RecordCounts.Length <> 0 Then
                            For Each TableName In TableNames
                                ' Example: removed card-holder imports with RecordCount 12 and 15
                                ' give "delete from DataImportTable where RecordCount in (12,15)",
                                ' repeated for the face and signature tables. An import that never
                                ' got an import row adds 0 to the list.
                                DC.CommandText = "delete from " + TableName + " where RecordCount in (" + RecordCounts.ToString + ")"
                                DC.ExecuteNonQuery()
                            Next
                        End If
                        If VisitorRecordCounts.Length <> 0 Then
                            For Each TableName In TableNames
                                DC.CommandText = "delete from Visitor" + TableName + " where RecordCount in (" + VisitorRecordCounts.ToString + ")"
                                DC.ExecuteNonQuery()
                            Next
                        End If

                        Log_("Cleared imports from database")
                    End If
                End If
            Catch ex As Exception
                Log_("Error clearing imports from database: " & ex.Message)
            Finally
                ' Close runs even when Open was never reached; closing an unopened SqlConnection
                ' does nothing.
                cn.Close()
            End Try

        End If
        ' Recorded after the database step whether or not that step logged an error, so the worker
        ' waits another five minutes before asking again.
        LastClearSuccessfulDate = Now
    End Sub
    ''' <summary>
    ''' Tells whether the first non-zero ID given is a physical reader, reader group or access
    ''' group, checked in that order; all zeros return False. The lists are filled only when
    ''' DirectImport and DirectImportPanelFix were set during DetectSystemParameters; otherwise
    ''' every check is False.
    ''' </summary>
    Private Function IsPhysicalAccess(Optional ReaderID As Integer = 0, Optional ReaderGroupID As Integer = 0, Optional AccessGroupID As Integer = 0) As Boolean
        If ReaderID <> 0 Then
            IsPhysicalAccess = PhysicalReaders.Contains(ReaderID)
        ElseIf ReaderGroupID <> 0 Then
            IsPhysicalAccess = PhysicalReaderGroups.Contains(ReaderGroupID)
        ElseIf AccessGroupID <> 0 Then
            IsPhysicalAccess = PhysicalAccessGroups.Contains(AccessGroupID)
        End If
    End Function
    ''' <summary>
    ''' Nothing until DetectSystemParameters reads VersionTable; the notes insert and the PIV branch
    ''' of GetCardID read its Major part.
    ''' </summary>
    Public SMSVersion As Version
    Public SMSInstallationType As SMSInstallationTypeEnum = SMSInstallationTypeEnum.Unknown
    Private PhysicalReaders As New List(Of Integer)
    Private PhysicalReaderGroups As New List(Of Integer)
    Private PhysicalAccessGroups As New List(Of Integer)
    ''' <summary>
    ''' 0 means not read yet. The fingerprint step reads the length of the Card.fingerPrints column
    ''' from information_schema once and keeps it for the life of the object.
    ''' </summary>
    Public FingerprintMaxLength As Integer
    ''' <summary>
    ''' Caches installation facts: the installation type from the import table's columns, and from
    ''' the main database the mandatory personal-data fields per company, the company list and the
    ''' version. When DirectImportPanelFix applies, it also loads the physical reader, reader group
    ''' and access group IDs. Either command may be Nothing to skip its half; ConvertImportToSQL
    ''' passes Nothing for the import side.
    ''' </summary>
    Public Sub DetectSystemParameters(DCMultimax As SqlCommand, DCImport As SqlCommand)

        If DCImport IsNot Nothing Then
            DCImport.CommandText = "select * from DataImportTable"
            ' SchemaOnly returns the column list without reading any rows.
            Using dr = DCImport.ExecuteReader(CommandBehavior.SchemaOnly)
                SMSInstallationType = SMSInstallationTypeEnum.Standard
                For Each row In dr.GetSchemaTable.Rows
                    ' An AgencyCode column in DataImportTable marks an HSE installation; without
                    ' it the type stays Standard.
                    If row("ColumnName") = "AgencyCode" Then
                        SMSInstallationType = SMSInstallationTypeEnum.HSE

                        Exit For
                    End If
                Next
            End Using
            Log_("Installation Type: " + SMSInstallationType.ToString)
        End If

        If DCMultimax IsNot Nothing Then
            ' The two mandatory dictionaries are replaced on each call, so a new detection starts
            ' from the current table contents.
            MandatoryCardHolderPDF = New Dictionary(Of Integer, List(Of String))
            MandatoryVisitorPDF = New Dictionary(Of Integer, List(Of String))

            DCMultimax.CommandType = CommandType.Text
            DCMultimax.CommandText = "select CompanyID, PersonalDataID from CardPersonalDataTitleTable where Mandatory = 1"
            Using dr = DCMultimax.ExecuteReader
                While dr.Read
                    If Not MandatoryCardHolderPDF.ContainsKey(dr("CompanyID")) Then
                        MandatoryCardHolderPDF(dr("CompanyID")) = New List(Of String)
                    End If
                    ' Stored PersonalDataID is zero-based and field names are one-based. Because +
                    ' binds tighter than &, ID 0 gives "PersonalData1" and ID 4 gives
                    ' "PersonalData5".
                    MandatoryCardHolderPDF(CInt(dr("CompanyID"))).Add("PersonalData" & dr("PersonalDataID") + 1)
                End While
            End Using
            DCMultimax.CommandText = "select CompanyID, PersonalDataID from VisitorPersonalDataTitleTable where Mandatory = 1"
            Using dr = DCMultimax.ExecuteReader
                While dr.Read
                    If Not MandatoryVisitorPDF.ContainsKey(dr("CompanyID")) Then
                        MandatoryVisitorPDF(dr("CompanyID")) = New List(Of String)
                    End If
                    MandatoryVisitorPDF(CInt(dr("CompanyID"))).Add("PersonalData" & dr("PersonalDataID") + 1)
                End While
            End Using
            ' CompanyIDs supplies the fallback company for mandatory fields, and the default
            ' CompanyID of a direct import when only one company exists.
            DCMultimax.CommandText = "select CompanyID from CompanyTable"
            Using dr = DCMultimax.ExecuteReader
                While dr.Read
                    CompanyIDs.Add(dr("CompanyID"))
                End While
            End Using
            ' Only the first row is used; when the table has no row, SMSVersion stays Nothing.
            DCMultimax.CommandText = "Select top 1 ReleaseVersion, BuildLevel From VersionTable"
            Using drVersion = DCMultimax.ExecuteReader
                If drVersion.Read Then
                    SMSVersion = GetSMSVersionFromDataReader(drVersion)
                End If
            End Using

            ' The physical lists are used only for direct imports with DirectImportPanelFix, so
            ' they are loaded only then.
            If DirectImport AndAlso DirectImportPanelFix Then
                ' A reader counts as physical when its node is enabled and the node's chain is not
                ' disabled. The next two queries derive reader groups and access groups from the
                ' same set of readers.
                DCMultimax.CommandText = "SELECT        ReaderTable.ReaderID FROM            ReaderTable INNER JOIN                          NodeTable ON ReaderTable.NodeID = NodeTable.NodeID INNER JOIN                          ChainTable ON NodeTable.ChainID = ChainTable.ChainID WHERE        (ChainTable.IsDisabled = 0) AND (NodeTable.Enabled = 1)"
                Using dr = DCMultimax.ExecuteReader
                    While dr.Read
                        PhysicalReaders.Add(dr("ReaderID"))
                    End While
                End Using

                DCMultimax.CommandText = "SELECT        distinct ReaderGroupXrTable.ReaderGroupID FROM            ReaderTable INNER JOIN                          NodeTable ON ReaderTable.NodeID = NodeTable.NodeID INNER JOIN                          ChainTable ON NodeTable.ChainID = ChainTable.ChainID INNER JOIN                          ReaderGroupXrTable ON ReaderTable.ReaderID = ReaderGroupXrTable.ReaderID WHERE        (ChainTable.IsDisabled = 0) AND (NodeTable.Enabled = 1)"
                Using dr = DCMultimax.ExecuteReader
                    While dr.Read
                        PhysicalReaderGroups.Add(dr("ReaderGroupID"))
                    End While
                End Using

                ' An access group reaches a physical reader either directly or through one of that
                ' reader's groups; UNION merges both paths and removes duplicate IDs.
                DCMultimax.CommandText = "SELECT        AccessGroupReaderXrTable.AccessGroupID FROM            ReaderTable INNER JOIN                          NodeTable ON ReaderTable.NodeID = NodeTable.NodeID INNER JOIN                          ChainTable ON NodeTable.ChainID = ChainTable.ChainID INNER JOIN                          AccessGroupReaderXrTable ON ReaderTable.ReaderID = AccessGroupReaderXrTable.ReaderID WHERE        (ChainTable.IsDisabled = 0) AND (NodeTable.Enabled = 1)" &
                    "  union  SELECT        AccessGroupReaderGroupXrTable.AccessGroupID FROM            ReaderTable INNER JOIN                          NodeTable ON ReaderTable.NodeID = NodeTable.NodeID INNER JOIN                          ChainTable ON NodeTable.ChainID = ChainTable.ChainID INNER JOIN                          ReaderGroupXrTable ON ReaderTable.ReaderID = ReaderGroupXrTable.ReaderID INNER JOIN                          AccessGroupReaderGroupXrTable ON ReaderGroupXrTable.ReaderGroupID = AccessGroupReaderGroupXrTable.ReaderGroupID WHERE        (ChainTable.IsDisabled = 0) AND (NodeTable.Enabled = 1)"
                Using dr = DCMultimax.ExecuteReader
                    While dr.Read
                        PhysicalAccessGroups.Add(dr("AccessGroupID"))
                    End While
                End Using
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps company ID to the field names (PersonalData1 and so on) that are mandatory for card
    ''' holders or visitors. It is Nothing until DetectSystemParameters runs, which the worker and
    ''' ConvertImportToSQL take as the cue to run detection.
    ''' </summary>
    Public MandatoryCardHolderPDF As Dictionary(Of Integer, List(Of String))
    Public MandatoryVisitorPDF As Dictionary(Of Integer, List(Of String))
    ''' <summary>
    ''' Picks the mandatory list for the import's company, or the first loaded company's list when
    ''' that company has none. Every mandatory field that is blank both in the stored data and in
    ''' Fields is set to one space. Example: with PersonalData2 mandatory, no stored value and no
    ''' field, Fields gains PersonalData2 = " "; if the database already holds a value, nothing is
    ''' added.
    ''' </summary>
    Private Sub FillInMandatoryPDF(Import As DataImport)

        Dim MandatoryFields As New List(Of String)
        If Import.Visitor Then
            If MandatoryVisitorPDF.ContainsKey(Import.CompanyID) Then
                MandatoryFields = MandatoryVisitorPDF(Import.CompanyID)
            ElseIf MandatoryVisitorPDF.Count AndAlso MandatoryVisitorPDF.ContainsKey(CompanyIDs(0)) Then
                MandatoryFields = MandatoryVisitorPDF(CompanyIDs(0))
            End If
        Else
            If MandatoryCardHolderPDF.ContainsKey(Import.CompanyID) Then
                MandatoryFields = MandatoryCardHolderPDF(Import.CompanyID)
            ElseIf MandatoryCardHolderPDF.Count AndAlso MandatoryCardHolderPDF.ContainsKey(CompanyIDs(0)) Then
                MandatoryFields = MandatoryCardHolderPDF(CompanyIDs(0))
            End If
        End If
        For Each PDF In MandatoryFields
            ' Fields that already carry content are left unchanged.
            If Not Import.ExistingPDF.ContainsKey(PDF) OrElse Import.ExistingPDF(PDF) = "" Then
                If Not Import.Fields.ContainsKey(PDF) OrElse Import.Fields(PDF) = "" Then Import.Fields(PDF) = " "
            End If
        Next
    End Sub

    Public CompanyIDs As New List(Of Integer)

    ''' <summary>
    ''' Counts the imports not in an end state; the function name is the accumulator and starts at
    ''' 0.
    ''' </summary>
    Public Function GetUnfinishedImports() As Integer
        SyncLock DataImportsLock
            For Each Import In DataImports
                Select Case Import.Status
                    Case ImportStatus.Complete,
                         ImportStatus.Fatal_Error,
                         ImportStatus.Timeout,
                         ImportStatus.Cleared
                    Case Else
                        GetUnfinishedImports += 1
                End Select
            Next
        End SyncLock
    End Function
    ''' <summary>
    ''' Blocks the caller, polling Status every 100 ms, until the import reaches an end state or 300
    ''' seconds pass. The timeout is only logged, so the method returns normally either way and the
    ''' caller must check Status itself.
    ''' </summary>
    Public Sub WaitForImport(Import As DataImporterClass.DataImport)
        Dim startTime As Date = Now
        Try
            Do
                If DateDiff(DateInterval.Second, startTime, Date.Now) > 300 Then
                    Throw New Exception("Import timeout")
                End If
                Threading.Thread.Sleep(100)
                Select Case Import.Status
                    Case ImportStatus.Complete,
                        ImportStatus.Fatal_Error,
                        ImportStatus.Timeout,
                        ImportStatus.Cleared
                        Exit Do
                End Select
            Loop
        Catch ex As Exception
            Log_("Error: WaitForImport: " & ex.Message, Import)
        End Try
    End Sub
    ''' <summary>
    ''' Seconds without activity after which an import that is neither Complete nor already Timeout
    ''' is forced to Timeout. TimeoutStalled is the shorter wait in Getting_Import_Status after
    ''' which ImportStalled is raised, the import is saved and polling slows.
    ''' </summary>
    Public Timeout As Integer = 3600
    Public TimeoutStalled As Integer = 30
    ''' <summary>
    ''' Folder under the common application-data folder, in a subfolder named after the running
    ''' assembly, where stalled imports are saved.
    ''' </summary>
    Public ImportsPath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Galdero Tech\" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "\Imports")

    ''' <summary>
    ''' When True, the worker loads saved imports at start and saves any import that stalls.
    ''' </summary>
    Public SaveImports As Boolean = True
    ''' <summary>
    ''' Writes the import to a file named GUID.Server in ImportsPath, creating the folder on first
    ''' use and overwriting an earlier save of the same import.
    ''' </summary>
    Public Sub SaveImport(Import As DataImport)
        If Not System.IO.Directory.Exists(ImportsPath) Then System.IO.Directory.CreateDirectory(ImportsPath)
        Using fs As New System.IO.FileStream(System.IO.Path.Combine(ImportsPath, Import.GUID.ToString & "." & Server), System.IO.FileMode.Create)
            Log_("Saving import to disk", Import)
            ' Set before serializing so the flag is stored in the file.
            Import.Saved = True
            Dim bf As New System.Runtime.Serialization.DataContractSerializer(GetType(DataImport))
            bf.WriteObject(fs, Import)
        End Using
    End Sub
    ''' <summary>
    ''' Removes the saved file when the import was saved; the worker calls it when an import
    ''' completes, fails or times out.
    ''' </summary>
    Public Sub DeleteImport(Import As DataImport)
        If Import.Saved AndAlso System.IO.File.Exists(System.IO.Path.Combine(ImportsPath, Import.GUID.ToString & "." & Server)) Then
            System.IO.File.Delete(System.IO.Path.Combine(ImportsPath, Import.GUID.ToString & "." & Server))
        End If
    End Sub
    ''' <summary>
    ''' Restores every file saved for the current Server into the list and raises Changed for each.
    ''' A file that fails to deserialize is logged and skipped. Files stay on disk, and each
    ''' restored import resumes from its saved Status on the next cycle.
    ''' </summary>
    Public Sub LoadImports()
        If System.IO.Directory.Exists(ImportsPath) Then
            Dim bf As New System.Runtime.Serialization.DataContractSerializer(GetType(DataImport))
            Try
                For Each f In System.IO.Directory.GetFiles(ImportsPath, "*." & Server)
                    Using fs As New System.IO.FileStream(f, System.IO.FileMode.Open)
                        Try
                            Dim Import As DataImport
                            Import = bf.ReadObject(fs)
                            SyncLock DataImportsLock
                                DataImports.Add(Import)
                            End SyncLock
                            RaiseEvent Changed(Import)
                            Log_("Loaded import from disk", Import)
                        Catch ex As Exception
                            Log_("Error loading import from disk: " & ex.Message)
                        End Try
                    End Using
                Next
            Catch ex As Exception
                Log_("Error loading imports: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' When set, each new import is first written straight into the main database by
    ''' ProcessDirectImport, usually in place of the import-table insert.
    ''' </summary>
    Public DirectImport As Boolean
    ''' <summary>
    ''' When set, the executable at DataImportNowPath is started after each import row is inserted;
    ''' a launch failure is reported through Err and does not stop the import.
    ''' </summary>
    Public RunDataImportNow As Boolean
    Public DataImportNowPath As String
    ''' <summary>
    ''' Runs until StopIt. Each cycle sleeps, takes DataImportsLock for the whole pass, opens fresh
    ''' connections to the import and main databases, and advances each import as far as it can. The
    ''' stage blocks are separate Ifs in stage order, so one pass can carry an import through
    ''' several stages. An exception on one import is reported and that import retries next cycle;
    ''' errors outside the per-import block slow the loop to five seconds.
    ''' </summary>
    Private Sub Worker()

        ' 500 ms normally, 5000 ms after a stall or a cycle-level error.
        Dim SleepTime As Integer = 500
        Dim cn As New SqlConnection
        Dim DCImport As New SqlCommand("", cn)
        Dim cnMultimax As New SqlConnection
        Dim DCMultimax As New SqlCommand("", cnMultimax)
        Dim dr As SqlDataReader
        Dim Importing As Boolean
        Dim Count As Integer
        Dim sb As StringBuilder
        Dim NotesText As String
        Dim NotesFound As Boolean
        Dim line As String
        Dim FingerprintSqlValue As String
        Dim Stalled As Boolean
        ' Empty import with one fixed GUID, used only to push a blank row through the import table
        ' when an import stalls.
        Dim DummyImport As DataImport = CreateImport()

        If SaveImports Then LoadImports()
        Do Until StopIt
            QuickSleep(SleepTime)
            Stalled = False
            ' An empty Server leaves imports untouched until one is set.
            If Server = "" Then Continue Do
            ' The lock is held through all database work of the cycle, so AddImportNoThread,
            ' ClearImportsThread and GetUnfinishedImports wait for it unless Pause cuts the pass
            ' short.
            SyncLock DataImportsLock
                Dim Existing As Boolean = False
                For Each Import In DataImports
                    Select Case Import.Status
                        Case ImportStatus.Complete,
                             ImportStatus.Fatal_Error,
                             ImportStatus.Timeout,
                             ImportStatus.Cleared
                        Case Else
                            Existing = True
                    End Select
                Next
                ' With nothing unfinished, the cycle ends here without opening a connection;
                ' Continue Do leaves the SyncLock block and releases the lock.
                If Not Existing Then Continue Do

                Try
                    ' The connection strings are rebuilt every cycle, so a change to Server
                    ' applies to the next pass.
                    cn.ConnectionString = GetCnString(Server, "multimaxImport", False, False, "", "", 15, False)
                    cnMultimax.ConnectionString = GetCnString(Server, "multimax", False, False, "", "", 15, False)
                    cn.Open()
                    cnMultimax.Open()

                    ' Detection runs on the first cycle with work, and again whenever the type is
                    ' still Unknown or the mandatory lists are unset.
                    If SMSInstallationType = SMSInstallationTypeEnum.Unknown OrElse MandatoryCardHolderPDF Is Nothing Then DetectSystemParameters(DCMultimax, DCImport)

                    ' MessageTable is read once; after that, Messages supplies the text for each
                    ' RecordStatus.
                    If Messages.Count = 0 Then
                        DCImport.CommandText = "select RecordStatus, Message from MessageTable"
                        dr = DCImport.ExecuteReader
                        While dr.Read
                            Messages(dr("RecordStatus")) = dr("Message")
                        End While
                        dr.Close()
                    End If

                    Count = 0
                    For Each Import In DataImports
                        Dim CurrentStatus As ImportStatus
                        ' Pause set by another thread ends the pass early; imports not yet visited
                        ' keep their state for the next cycle.
                        If Pause Then Exit For
                        ' Remembered so that Changed is raised only when this pass altered the
                        ' state.
                        CurrentStatus = Import.Status
                        Try


                            ' A GUID equal to Guid.Empty, as on an import built without
                            ' CreateImport, is replaced before any row uses it.
                            If Import.GUID = Nothing Then
                                Import.GUID = Guid.NewGuid
                            End If

                            ' On HSE installations, the CardFormat field decides CardType. Quotes
                            ' are stripped, then 0 gives NonPIV and 1 gives PIV; any other result
                            ' keeps the current CardType, and a missing field means NonPIV. This
                            ' runs on every pass, before any step uses CardType.
                            If SMSInstallationType = SMSInstallationTypeEnum.HSE Then
                                If Import.Fields.ContainsKey("CardFormat") Then
                                    Select Case SafeInt(Import.Fields("CardFormat").Replace("'", ""))
                                        Case 0
                                            Import.CardType = CardTypeEnum.NonPIV
                                        Case 1
                                            Import.CardType = CardTypeEnum.PIV
                                    End Select
                                Else
                                    Import.CardType = CardTypeEnum.NonPIV
                                End If
                            End If

                            ' First stage: optionally write the card directly, then insert the
                            ' import row and its images, and move on to waiting for the importer's
                            ' verdict.
                            If Import.Status = ImportStatus.Creating_Import Then
                                If Importing Then
                                    Log_("Existing imports have yet to be processed, waiting till next cycle...", Import)
                                Else
                                    Log_("Status: " + Import.Status.ToString, Import)

                                    ' Resetting to 0 lets the next check tell whether
                                    ' ProcessDirectImport settled the record: it sets 1 on success
                                    ' or an error code on failure, and in both cases the
                                    ' import-table insert is skipped. A direct Delete under
                                    ' DirectImportPanelFix leaves it at 0, so that request still
                                    ' goes through the import table.
                                    Import.RecordStatus = RecordStatuses.The_record_has_not_been_imported_yet

                                    If DirectImport Then ProcessDirectImport(Import, DCMultimax, DCImport)

                                    If Import.RecordStatus = RecordStatuses.The_record_has_not_been_imported_yet Then
                                        DCImport.CommandText = ConvertImportToSQL(Import, DCMultimax)
                                        ' ConvertImportToSQL ends with select scope_identity(), so
                                        ' this returns the new row's identity, stored as
                                        ' RecordCount.
                                        Import.RecordCount = DCImport.ExecuteScalar
                                        ' Images go into their own tables keyed by RecordCount.
                                        ' The main row was inserted without RecordStatus, and the
                                        ' update below sets the image flags and RecordStatus 0
                                        ' only once these rows exist.
                                        If Import.Face IsNot Nothing OrElse Import.Signature IsNot Nothing Then
                                            If Import.Face IsNot Nothing Then
                                                sb = New StringBuilder
                                                sb.AppendLine("insert into " + If(Import.Visitor, "Visitor", "") + "CardFaceImportTable (")
                                                sb.AppendLine("RecordCount")
                                                sb.AppendLine(", Face")
                                                sb.AppendLine(") values (")
                                                sb.AppendLine(Import.RecordCount)
                                                sb.AppendLine(",0x" & GetHexString(Import.Face, -1, False))
                                                sb.AppendLine(") Select scope_identity()")
                                                DCImport.CommandText = sb.ToString
                                                Log_("Inserting face", Import)
                                                Import.FaceRecordCount = DCImport.ExecuteScalar
                                            End If
                                            If Import.Signature IsNot Nothing Then
                                                sb = New StringBuilder
                                                sb.AppendLine("insert into " + If(Import.Visitor, "Visitor", "") + "CardSignatureImportTable (")
                                                sb.AppendLine("RecordCount")
                                                sb.AppendLine(",Signature")
                                                sb.AppendLine(") values (")
                                                sb.AppendLine(Import.RecordCount)
                                                sb.AppendLine(",0x" & GetHexString(Import.Signature, -1, False))
                                                sb.AppendLine(") Select scope_identity()")
                                                DCImport.CommandText = sb.ToString
                                                Log_("Inserting signature", Import)
                                                Import.SignatureRecordCount = DCImport.ExecuteScalar
                                            End If
                                            ' Example: a face but no signature gives "update
                                            ' DataImportTable Set FaceFile=1,RecordStatus = 0
                                            ' where BatchReference =" followed by the quoted GUID;
                                            ' visitor imports add the Visitor prefix.
                                            DCImport.CommandText = "update " + If(Import.Visitor, "Visitor", "") + "DataImportTable Set " &
                                        If(Import.Face Is Nothing, "", "FaceFile=1,") &
                                        If(Import.Signature Is Nothing, "", "SignatureFile=1,") &
                                        "RecordStatus = 0 where BatchReference = '" & Import.GUID.ToString & "'"
                                            Log_("Updating for face/signature", Import)
                                            DCImport.ExecuteNonQuery()
                                        End If

                                        If RunDataImportNow Then
                                            Try
                                                Log_("Running DataImportNow.exe", Import)
                                                System.Diagnostics.Process.Start(DataImportNowPath)
                                            Catch ex As Exception
                                                RaiseEvent Err(ex)
                                            End Try
                                        End If

                                        ' Reached only after the row and images exist. If any
                                        ' statement above throws, the import stays in
                                        ' Creating_Import and the stage is tried again next cycle.
                                        Import.Status = ImportStatus.Getting_Import_Status
                                    End If
                                    Import.LastActivityDate = Now
                                End If
                            End If

                            ' Polls the importer's verdict for this BatchReference once per cycle.
                            If Import.Status = ImportStatus.Getting_Import_Status Then
                                DCImport.CommandText = "select RecordStatus from " + If(Import.Visitor, "Visitor", "") + "DataImportTable where BatchReference = '" & Import.GUID.ToString & "'"
                                Dim RecordStatus = DCImport.ExecuteScalar

                                ' A missing row is tolerated for 60 seconds after the last
                                ' activity before the import fails; within that window
                                ' RecordStatus keeps its previous value.
                                If RecordStatus Is Nothing Then
                                    If DateDiff(DateInterval.Second, Import.LastActivityDate, Now) > 60 Then
                                        Log_("Import no longer in import database, aborting.", Import)
                                        Import.Status = ImportStatus.Fatal_Error
                                    End If
                                Else
                                    Import.RecordStatus = SafeInt(RecordStatus)
                                End If
                                ' An unknown code gets a generic message that includes the number,
                                ' for example "Import error RecordStatus: 99".
                                If Messages.ContainsKey(Import.RecordStatus) Then
                                    Import.RecordStatusMessage = Messages(Import.RecordStatus)
                                Else
                                    Import.RecordStatusMessage = "Import error RecordStatus: " & Import.RecordStatus
                                End If

                                Select Case Import.RecordStatus
                                    Case RecordStatuses.The_record_has_not_been_imported_yet
                                        'import still in pending state
                                    Case RecordStatuses.The_record_has_been_successfully_imported
                                        ' A successful Delete has no card to look up afterwards,
                                        ' so it finishes here; every other success goes on to the
                                        ' CardID lookup.
                                        If Import.RecordRequest = RecordRequests.Delete Then
                                            Import.Status = ImportStatus.Complete
                                        Else
                                            Import.Status = ImportStatus.Getting_CardID
                                        End If
                                    Case Else
                                        ' A failure code listed for this request type counts as
                                        ' Complete. With the constructor's entry, an
                                        ' AddAccessRight that reports 36 is treated as done.
                                        If ErrorRecordStatusesToIgnore.ContainsKey(Import.RecordRequest) AndAlso ErrorRecordStatusesToIgnore(Import.RecordRequest).Contains(Import.RecordStatus) Then
                                            Import.Status = ImportStatus.Complete
                                            Log_("Considering error-type Record Request to be non-error: " & Import.RecordStatusMessage, Import)
                                        Else
                                            Import.Status = ImportStatus.Fatal_Error
                                        End If
                                End Select
                                Log_("RecordStatusMessage: " + Import.RecordStatusMessage, Import)
                                ' Any state other than still waiting means the importer has
                                ' answered. The activity clock restarts, and InitialImportComplete
                                ' fires, once per import, since nothing sets the state back to
                                ' waiting afterwards.
                                If Import.Status <> ImportStatus.Getting_Import_Status Then
                                    Import.LastActivityDate = Now
                                    Importing = False
                                    RaiseEvent InitialImportComplete(Import)
                                End If
                            End If

                            ' Looks up the card created or changed by the importer, calling
                            ' GetCardID on each pass until one is found. If none appears within 30
                            ' seconds of the last activity, the import fails instead of waiting
                            ' for the general Timeout.
                            If Import.Status = ImportStatus.Getting_CardID Then
                                Log_("Status: " + Import.Status.ToString, Import)
                                If Import.CardID = 0 Then GetCardID(Import, DCMultimax)
                                If Import.CardID <> 0 Then
                                    Import.Status = ImportStatus.SettingFlags
                                Else
                                    If DateDiff(DateInterval.Second, Import.LastActivityDate, Now) > 30 Then
                                        Log_("Stall detected getting CardID. Possibly doesn't exist on server after import due to race condition. Aborting.", Import)
                                        Import.Status = ImportStatus.Fatal_Error
                                    End If
                                End If
                            End If
                            ' Applies each requested flag with its own update, then moves on to
                            ' notes even when no flag is set.
                            If Import.Status = ImportStatus.SettingFlags Then
                                If Import.SetBatchPrintingFlag Then
                                    Log_("Status: Setting Batch Printing flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set PrintBadge=1 where CardInfoID=" & Import.CardInfoID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.SetStopFlag Then
                                    Log_("Status: Setting Stop flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set StopBadge=1 where CardID=" & Import.CardID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.SetCardWatchFlag Then
                                    Log_("Status: Setting Card Watch flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set CardWatch=1 where CardID=" & Import.CardID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.SetLostFlag Then
                                    Log_("Status: Setting Card Lost flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set Lost=1 where CardInfoID=" & Import.CardInfoID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                ' A Reactivate request clears the Stop flag even when
                                ' ClearStopFlag is False; for Reactivate, the Lost flag is cleared
                                ' only in direct mode.
                                If Import.ClearStopFlag OrElse Import.RecordRequest = RecordRequests.Reactivate Then
                                    Log_("Status: Clearing Stop flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set StopBadge=0 where CardID=" & Import.CardID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.ClearCardWatchFlag Then
                                    Log_("Status: Clearing Card Watch flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set CardWatch=0 where CardID=" & Import.CardID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.ClearLostFlag OrElse (DirectImport AndAlso Import.RecordRequest = RecordRequests.Reactivate) Then
                                    Log_("Status: Clearing Lost flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set Lost=0 where CardInfoID=" & Import.CardInfoID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                If Import.InactivatedBy <> 0 Then
                                    Log_("Status: InactivatedBy flag", Import)
                                    DCMultimax.CommandText = "update CardInfoTable set InactivatedBy=" & Import.InactivatedBy & " where CardInfoID=" & Import.CardInfoID
                                    DCMultimax.ExecuteNonQuery()
                                End If
                                Import.Status = ImportStatus.Adding_Notes
                            End If
                            ' With no title, no attachment and no ready-made bytes there is
                            ' nothing to write, so the step jumps straight to the attachment
                            ' stage.
                            If Import.Status = ImportStatus.Adding_Notes Then
                                If Import.NotesTitle = "" AndAlso Import.NotesFilename = "" AndAlso Import.NotesBytes Is Nothing Then
                                    Import.Status = ImportStatus.Adding_NotesFile
                                    GoTo SkipNotes
                                End If
                                Log_("Status: " + Import.Status.ToString, Import)
                                ' Visitors and card holders use different fixed ScreenID values,
                                ' and ScreenAttributeID holds the CardID; only the first notes row
                                ' returned is read.
                                DCMultimax.CommandText = "select NotesID, Notes from NotesTable where ScreenID = " & If(Import.Visitor, 461, 210) & " And ScreenAttributeID = " & Import.CardID

                                dr = DCMultimax.ExecuteReader
                                NotesText = ""
                                If dr.Read Then
                                    ' Stored notes are ASCII bytes ending in null characters,
                                    ' which are trimmed before the text is merged.
                                    NotesText = System.Text.Encoding.ASCII.GetString(dr("Notes")).TrimEnd(Chr(0))
                                    Import.NotesID = dr("NotesID")
                                    Log_("Had existing notes: " + NotesText, Import)
                                End If
                                dr.Close()

                                ' New notes text is built only when no raw bytes were supplied.
                                If Import.NotesBytes Is Nothing Then
                                    sb = New StringBuilder
                                    ' Without a title, the existing text is written back unchanged
                                    ' and Notes is not used. This path is reached when only an
                                    ' attachment is given, and it makes sure a notes row exists
                                    ' for the attachment to link to.
                                    If Import.NotesTitle = "" Then
                                        If NotesText <> "" Then sb.AppendLine(NotesText)
                                    Else
                                        ' Copies the old text without any block for this title,
                                        ' then appends the new block at the end. Example with
                                        ' title X: old lines "a", "---Start X", "old", "---End X",
                                        ' "b" become "a", "b", "---Start X", the new Notes,
                                        ' "---End X".
                                        Using sr As New IO.StringReader(NotesText)
                                            NotesFound = False
                                            line = sr.ReadLine
                                            While line IsNot Nothing
                                                If line.StartsWith("---Start " & Import.NotesTitle) Then
                                                    NotesFound = True
                                                ElseIf line.StartsWith("---End " & Import.NotesTitle) Then
                                                    NotesFound = False
                                                ElseIf Not NotesFound Then
                                                    sb.AppendLine(line)
                                                End If
                                                line = sr.ReadLine
                                            End While
                                        End Using
                                        sb.AppendLine("---Start " & Import.NotesTitle)
                                        sb.AppendLine(Import.Notes)
                                        sb.AppendLine("---End " & Import.NotesTitle)
                                    End If
                                    ' The trailing null keeps the stored form in line with what
                                    ' the read above trims.
                                    sb.Append(vbNullChar)
                                    Import.NotesBytes = GetBytesFromString(sb.ToString)
                                End If
                                ' A non-zero NotesID means a row was found above or in an earlier
                                ' pass, so that row is updated instead of a second one being
                                ' inserted.
                                If Import.NotesID Then
                                    'notes already exist, update it
                                    DCMultimax.CommandText = "update NotesTable set Notes = 0x" & GetHexString(Import.NotesBytes, -1, False) & " where NotesID = " & Import.NotesID
                                    DCMultimax.ExecuteNonQuery()
                                Else
                                    ' Versions with Major 9 or higher also get a
                                    ' PermissionIdentifier column with a fixed value.
                                    ' scope_identity returns the new NotesID for the attachment
                                    ' step.
                                    DCMultimax.CommandText = "insert into NotesTable (ScreenID, ScreenAttributeID, Notes, CompanyID" + If(SMSVersion.Major >= 9, ",PermissionIdentifier", "") + ") values (" & If(Import.Visitor, 461, 210) & ", " & Import.CardID & ", 0x" & GetHexString(Import.NotesBytes, -1, False) & ", " & Import.CompanyID & If(SMSVersion.Major >= 9, ",'00000000-0000-0000-0000-000000000210'", "") & ") select scope_identity()"
                                    If SMSVersion.Major < 9 Then
                                        DCMultimax.CommandText = DCMultimax.CommandText.Replace(", PermissionIdentifier", "")
                                        DCMultimax.CommandText = DCMultimax.CommandText.Replace(",'00000000-0000-0000-0000-000000000210'", "")
                                    End If
                                    Import.NotesID = DCMultimax.ExecuteScalar
                                End If
                                Import.Status = ImportStatus.Adding_NotesFile
                                Import.LastActivityDate = Now
                            End If
SkipNotes:
                            If Import.Status = ImportStatus.Adding_NotesFile Then
                                If Import.NotesFilename <> "" Then

                                    Log_("Status: " + Import.Status.ToString, Import)
                                    'It is assumed only one notesfile per card allowed  to prevent loading of multiple file attachments of
                                    'the same extension - i.e. xxx.pdf, yyyy.pdf and zzzz.pdf are all the same as far as the system is 
                                    'concerned, and only the first in the table is considered. If we were to refresh the file but it
                                    'had a different filename, then we will grab the old file and freshen it. The client will have duplicate
                                    'files, but this is considered 'bad form' anyway.
                                    DCMultimax.CommandText = "select NotesFilesID from NotesFilesTable where NotesID = " & Import.NotesID & " and Filename like '%." & EscapeSQL(Import.NotesFilenameExtension) & "'"
                                    ' A result of 0 selects the insert below; a non-zero ID
                                    ' selects the update.
                                    Import.NotesFilesID = SafeInt(DCMultimax.ExecuteScalar)
                                    If Import.NotesFilesID Then
                                        'notesfiles already exist, update it
                                        Log_("Had NotesFiles: " & Import.NotesFilesID, Import)
                                        DCMultimax.CommandText = "update NotesFilesTable set Filename = '" & EscapeSQL(Import.NotesFilename) & "." & EscapeSQL(Import.NotesFilenameExtension) & "', NotesFile = 0x" & GetHexString(Import.NotesFile, -1, False) & " where NotesFilesID = " & Import.NotesFilesID
                                    Else
                                        DCMultimax.CommandText = "insert into NotesFilesTable (NotesID, Filename, NotesFile) values (" & Import.NotesID & ", '" & EscapeSQL(Import.NotesFilename) & "." & EscapeSQL(Import.NotesFilenameExtension) & "', 0x" & GetHexString(Import.NotesFile, -1, False) & ")"
                                    End If
                                    DCMultimax.ExecuteNonQuery()
                                    Import.LastActivityDate = Now
                                End If
                                ' The stage advances whether or not an attachment was given.
                                Import.Status = ImportStatus.Adding_CardFingerprint
                            End If
                            ' Replaces the card's fingerprint row. Oversized data is dropped;
                            ' earlier rows with the same cardIdentifier, and optionally every row
                            ' for this CardInfoID, are deleted; then one new row is inserted with
                            ' status 1.
                            If Import.Status = ImportStatus.Adding_CardFingerprint Then
                                If Import.CardFingerprint IsNot Nothing Then
                                    Log_("Status: " + Import.Status.ToString, Import)
                                    If FingerprintMaxLength = 0 Then
                                        DCMultimax.CommandText = "select character_maximum_length from information_schema.columns where table_name = 'Card' and column_name = 'fingerPrints'"
                                        FingerprintMaxLength = DCMultimax.ExecuteScalar
                                    End If
                                    ' Data longer than the column's maximum length is discarded
                                    ' rather than truncated, and the row is then written with
                                    ' FingerprintNullValue.
                                    If Import.CardFingerprint.fingerPrints IsNot Nothing AndAlso Import.CardFingerprint.fingerPrints.Length > FingerprintMaxLength Then
                                        Import.CardFingerprint.fingerPrints = Nothing
                                    End If
                                    DCMultimax.CommandText = "delete from Card where cardIdentifier = '" & EscapeSQL(Import.CardFingerprint.cardIdentifier) & "'"
                                    DCMultimax.ExecuteNonQuery()
                                    If Import.ClearCardTableByCardInfoID Then
                                        DCMultimax.CommandText = "delete from Card where CardHolderId = " & Import.CardInfoID
                                        DCMultimax.ExecuteNonQuery()
                                    End If
                                    If Import.CardFingerprint.fingerPrints Is Nothing OrElse Import.CardFingerprint.fingerPrints.Length = 0 Then
                                        FingerprintSqlValue = FingerprintNullValue
                                        Log_("Fingerprints too large. Setting to null", Import)
                                    Else
                                        FingerprintSqlValue = "0x" & GetHexString(Import.CardFingerprint.fingerPrints, -1, False)
                                    End If
                                    ' enterDate is written as text in the yyyy-MM-ddTHH:mm:ss
                                    ' pattern, and CardHolderId takes the CardInfoID, not the
                                    ' CardID.
                                    DCMultimax.CommandText = "insert into Card (status, cardType, cardIdentifier, fingerPrints, enterDate, CardHolderId) values (1, " & Import.CardFingerprint.cardType & ", '" & EscapeSQL(Import.CardFingerprint.cardIdentifier) & "', " & FingerprintSqlValue & ", '" & Import.CardFingerprint.enterDate.ToString("yyyy-MM-ddTHH:mm:ss") & "', " & Import.CardInfoID & ")"
                                    DCMultimax.ExecuteNonQuery()
                                    Import.LastActivityDate = Now
                                End If
                                ' Last stage: the import is done and its saved file, if any, is
                                ' removed.
                                Import.Status = ImportStatus.Complete
                                DeleteImport(Import)
                            End If

                            ' General timeout: with the default 3600, an import with no activity
                            ' for more than an hour becomes Timeout whatever stage it is in, and
                            ' its saved file is removed.
                            If Import.Status <> ImportStatus.Complete AndAlso Import.Status <> ImportStatus.Timeout AndAlso DateDiff(DateInterval.Second, Import.LastActivityDate, Now) > Timeout Then
                                Import.Status = ImportStatus.Timeout
                                Log_("Status: " + Import.Status.ToString, Import)
                                DeleteImport(Import)
                            End If

                            ' Waiting longer than TimeoutStalled for the importer raises
                            ' ImportStalled on each cycle and flags the cycle as stalled. It also
                            ' saves the import to disk once, so it can be reloaded after a
                            ' restart.
                            If Import.Status = ImportStatus.Getting_Import_Status AndAlso DateDiff(DateInterval.Second, Import.LastActivityDate, Now) > TimeoutStalled Then
                                RaiseEvent ImportStalled(Import)
                                Stalled = True
                                If SaveImports AndAlso Not Import.Saved Then
                                    SaveImport(Import)
                                End If
                            End If

                            ' Removes the saved file for finished or failed imports, including
                            ' failures set by the stages above.
                            If Import.Status = ImportStatus.Complete OrElse Import.Status = ImportStatus.Fatal_Error Then DeleteImport(Import)
                        Catch ex As Exception
                            RaiseEvent Err(ex)
                        End Try
                        If CurrentStatus <> Import.Status Then
                            RaiseEvent Changed(Import)
                        End If
                        Count += 1
                    Next

                    ' Requests a routine clear once five minutes have passed since the last one
                    ' finished; the clear runs on its own thread and waits until this cycle
                    ' releases the lock.
                    If DateDiff(DateInterval.Minute, LastClearSuccessfulDate, Now) >= 5 Then
                        ClearImports(False, False, False)
                    End If

                    ' A stalled cycle slows polling to five seconds and pushes a blank row through
                    ' DataImportTable. ConvertImportToSQL without a command gives only
                    ' BatchReference, ImportNow 1, RecordRequest 0 and RecordStatus 0, and the row
                    ' is deleted straight after it is inserted.
                    If Stalled Then
                        SleepTime = 5000
                        Log_("Import stalled, slowing polling to 5 seconds and creating dummy record to try and jumpstart import")
                        Try
                            DCImport.CommandText = ConvertImportToSQL(DummyImport)
                            DCImport.ExecuteNonQuery()
                            DCImport.CommandText = "delete from DataImportTable where BatchReference = '" & DummyImport.GUID.ToString & "'"
                            DCImport.ExecuteNonQuery()
                        Catch ex As Exception
                            Log_("Error creating dummy record: " & ex.Message)
                        End Try
                    Else
                        ' Any cycle without a stall returns the sleep to 500 ms.
                        SleepTime = 500
                    End If

                Catch ex As Exception
                    ' A failure outside the per-import handling, such as opening a connection,
                    ' slows the loop to five seconds and is reported through Err.
                    SleepTime = 5000
                    RaiseEvent Err(ex)
                Finally
                    ' Both connections are closed every cycle and reopened on the next.
                    cn.Close()
                    cnMultimax.Close()
                End Try

            End SyncLock
        Loop
    End Sub
    ''' <summary>
    ''' Copies a badge format's access template onto the card. It makes sure the card has a
    ''' CardHolderAccessXrTable header, then inserts rows per template access group, reader group
    ''' and reader. It returns True when any of those IDs is in the physical lists, which makes
    ''' ProcessDirectImport request a panel download, and False when the format has no template
    ''' rows.
    ''' </summary>
    Private Function ApplyBadgeFormat(Import As DataImport, DCMultimax As SqlCommand) As Boolean
        Dim BaseSql = "select BadgeFormatID, ActivateAtThreatLevel, DeactivateAtThreatLevel " _
& ",AccessGroupID ,ReaderGroupID, BadgeReaderGroupXrTable.TimeCodeID as ReaderGroupTimeCodeID " _
& ",ReaderID, BadgeReaderXrTable.TimeCodeID as ReaderTimeCodeID " _
& "from BadgeAccessXrTable " _
& "left join BadgeAccessGroupXrTable on BadgeAccessGroupXrTable.BadgeAccessXrID = BadgeAccessXrTable.BadgeAccessXrID " _
& "left join BadgeReaderGroupXrTable on BadgeReaderGroupXrTable.BadgeAccessXrID = BadgeAccessXrTable.BadgeAccessXrID " _
& "left join BadgeReaderXrTable on BadgeReaderXrTable.BadgeAccessXrID = BadgeAccessXrTable.BadgeAccessXrID"
        ' SqlNumber throws on a non-numeric BadgeFormatID, which ProcessDirectImport reports as a
        ' general error.
        DCMultimax.CommandText = BaseSql & " where BadgeFormatID = " & SqlNumber(Import.Fields("BadgeFormatID"))
        Using dt As New DataTable
            Using da As New SqlDataAdapter(DCMultimax)
                da.Fill(dt)
            End Using
            ' An empty template leaves the card's access unchanged.
            If dt.Rows.Count Then

                DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
                Dim CardHolderAccessXrID As Integer = SafeInt(DCMultimax.ExecuteScalar)

                ' One header row per card holds the validity window and threat levels. A new
                ' header takes its threat levels from the first template row and gets a fixed wide
                ' date range.
                If CardHolderAccessXrID = 0 Then
                    DCMultimax.CommandText = "insert into CardHolderAccessXrTable (CardID, CompanyID, IsValid, AccessID" + vbCrLf +
                    ",AltActiveDate,AltInactiveDate,IsEnabled" + vbCrLf +
                    ",ActivateAtThreatLevel, DeactivateAtThreatLevel, IsThreatValid) values (" + vbCrLf &
                    Import.CardID & "," & SqlNumber(Import.Fields("CompanyID")) & ",1,0" + vbCrLf +
                    ",'1992-01-01 00:00:00.000', '2035-12-31 23:59:59.000', 1" + vbCrLf +
                    "," & dt.Rows(0)("ActivateAtThreatLevel") & "," & dt.Rows(0)("DeactivateAtThreatLevel") & ",1) " & "select scope_identity()"
                    CardHolderAccessXrID = DCMultimax.ExecuteScalar
                End If

                ' One builder per kind of right, each a single INSERT ... SELECT chained with
                ' union all so that all rows of that kind go in one statement. Columns where a
                ' left join found nothing hold DBNull and are skipped.
                Dim Inserts As New Dictionary(Of String, StringBuilder)
                For Each dr In dt.Rows
                    If Not TypeOf dr("AccessGroupID") Is DBNull Then

                        If PhysicalAccessGroups.Contains(CInt(dr("AccessGroupID"))) Then ApplyBadgeFormat = True

                        If Not Inserts.ContainsKey("AccessGroup") Then
                            Inserts("AccessGroup") = New StringBuilder
                            Inserts("AccessGroup").Append("Insert into CardHolderAccessGroupXrTable (CardHolderAccessXrID, AccessGroupID, MaintFlag) ")
                        End If
                        Inserts("AccessGroup").AppendLine(" select " & CardHolderAccessXrID & "," & dr("AccessGroupID") & ",0 union all")
                    End If

                    If Not TypeOf dr("ReaderGroupID") Is DBNull Then

                        If PhysicalReaderGroups.Contains(CInt(dr("ReaderGroupID"))) Then ApplyBadgeFormat = True
                        If Not Inserts.ContainsKey("ReaderGroup") Then
                            Inserts("ReaderGroup") = New StringBuilder
                            Inserts("ReaderGroup").Append("Insert into CardHolderReaderGroupXrTable (CardHolderAccessXrID, ReaderGroupID, TimeCodeID, MaintFlag) ")
                        End If
                        Inserts("ReaderGroup").AppendLine(" select " & CardHolderAccessXrID & "," & dr("ReaderGroupID") & "," & dr("ReaderGroupTimeCodeID") & ",0 union all")
                    End If

                    If Not TypeOf dr("ReaderID") Is DBNull Then
                        'DirectImportPanelFix.    The PhysicalReaders list is a set of readers the SMS service has written configs for (readers in nodes on siteview that exist on chains that
                        'aren't disabled. 
                        'If this reader does not produce one of these records, we should not set the ApplyBadgeFormat return flag to true. 
                        If PhysicalReaders.Contains(CInt(dr("ReaderID"))) Then

                            ApplyBadgeFormat = True
                        End If
                        If Not Inserts.ContainsKey("Reader") Then
                            Inserts("Reader") = New StringBuilder
                            Inserts("Reader").Append("Insert into CardHolderReaderXrTable (CardHolderAccessXrID, ReaderID, TimeCodeID, RelayGroupID, MaintFlag) ")
                        End If
                        Inserts("Reader").AppendLine(" select " & CardHolderAccessXrID & "," & dr("ReaderID") & "," & dr("ReaderTimeCodeID") & ",0,0 union all")
                    End If

                Next
                For Each sb In Inserts.Values
                    sb = sb.Remove(sb.Length - "union all".Length, "union all".Length)
                    DCMultimax.CommandText = sb.ToString
                    DCMultimax.ExecuteNonQuery()
                Next
            End If
        End Using
    End Function
    ''' <summary>
    ''' Stores the face image for the card with RegionID 0 as a binary literal.
    ''' </summary>
    Private Sub InsertFace(Import As DataImport, DCMultimax As SqlCommand)
        DCMultimax.CommandText = "insert into CardHolderFaceTable (CardID, RegionID, Face) values (" & Import.CardID & ",0,0x" & GetHexString(Import.Face, -1, False) & ")"
        DCMultimax.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Signature counterpart of InsertFace, with the same RegionID 0.
    ''' </summary>
    Private Sub InsertSignature(Import As DataImport, DCMultimax As SqlCommand)
        DCMultimax.CommandText = "insert into CardHolderSignatureTable (CardID, RegionID, Signature) values (" & Import.CardID & ",0,0x" & GetHexString(Import.Signature, -1, False) & ")"
        DCMultimax.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Default True. When set, DetectSystemParameters loads the physical lists, and access removals
    ''' involving a physical item mark rows MaintFlag=2 instead of deleting them. A direct Delete is
    ''' left to the import table, and a DataImportTable row is inserted whenever a direct change
    ''' touched physical access.
    ''' </summary>
    Public DirectImportPanelFix As Boolean = True
    ''' <summary>
    ''' Applies one import directly to the main database. It finds the card by card number and
    ''' customer code, falls back to employee number or name, settles the company, creates the card
    ''' holder for add requests when missing, then carries out the request. Failures end in
    ''' Fatal_Error with a RecordStatus code; success sets RecordStatus 1 and Adding_Notes, except a
    ''' Delete under DirectImportPanelFix, which stays pending.
    ''' </summary>
    Private Sub ProcessDirectImport(Import As DataImport, DCMultimax As SqlCommand, DCImport As SqlCommand)
        Dim CardNumber As Integer
        Dim CustomerCode As Integer
        Dim CardIssueLevel As Integer
        Dim NewCard As Boolean
        Dim NewCardInfo As Boolean
        Dim PhysicalAccessExists As Boolean
        Dim PhysicalAccessExisted As Boolean
        ' Cleared only for a Delete under DirectImportPanelFix, which leaves RecordStatus at 0 so
        ' the worker sends the request through the import table.
        Dim CreateDummyRecord As Boolean = True

        Try

            If Import.Fields.ContainsKey("CardNumber") Then
                ' PIV cards build both numbers from parts; a PIV import missing AgencyCode or
                ' SystemCode keeps both at 0, and the lookup below then searches for 0 and 0.
                If Import.CardType = CardTypeEnum.PIV Then
                    If Import.Fields.ContainsKey("AgencyCode") AndAlso Import.Fields.ContainsKey("SystemCode") Then
                        ' Example: CardNumber "123", SystemCode "45", AgencyCode "12" and
                        ' CredentialSeriesCode "3". SystemCode padded to "4500" gives "450", so
                        ' CardNumber is 123450; the customer code joins "12", "3" and the last
                        ' SystemCode character "5" into 1235. A result outside Integer range makes
                        ' CInt throw, which ends as a general error.
                        CardNumber = CInt(Import.Fields("CardNumber") & Left(Import.Fields("SystemCode").PadRight(4, "0"), 3))
                        CustomerCode = CInt(Import.Fields("AgencyCode") & Import.Fields("CredentialSeriesCode") & Right(Import.Fields("SystemCode"), 1))
                        CardIssueLevel = CInt(Import.Fields("CredentialIssueLevel"))
                    End If
                Else
                    ' Non-PIV cards take the numbers as given; HSE installations keep the customer
                    ' code in CredentialNumber.
                    CardNumber = CInt(Import.Fields("CardNumber"))
                    If SMSInstallationType = SMSInstallationTypeEnum.HSE Then
                        CustomerCode = CInt(Import.Fields("CredentialNumber"))
                    Else
                        CustomerCode = CInt(Import.Fields("CustomerCode"))
                    End If
                End If

                DCMultimax.CommandText = "select CardID, CardInfoID from CardInfoTable where CardNumber = " & CardNumber & " and CustomerCodeNumber = " & CustomerCode
                ' CardIssueLevel is non-zero only for PIV, so it narrows the match only then.
                If CardIssueLevel Then
                    DCMultimax.CommandText &= " and CardIssueLevel = " & CardIssueLevel
                End If
                Using dr = DCMultimax.ExecuteReader
                    If dr.Read Then
                        Import.CardID = dr("CardID")
                        Import.CardInfoID = dr("CardInfoID")
                    End If
                End Using
            End If

            ' Without a card match, the holder is looked up by EmployeeNumber, then by first and
            ' last name; a query with no row returns Nothing, which converts to 0. These fallbacks
            ' set only CardID, so CardInfoID stays 0 and an add request with a CardNumber creates
            ' a new card for that holder.
            If Import.CardID = 0 Then
                'Card not found
                If Import.Fields.ContainsKey("EmployeeReference") Then
                    DCMultimax.CommandText = "select CardID from CardHolderTable where EmployeeNumber = '" & EscapeSQL(Import.Fields("EmployeeReference")) & "'"
                    Import.CardID = DCMultimax.ExecuteScalar
                End If
                If Import.CardID = 0 AndAlso Import.Fields.ContainsKey("FirstName") Then
                    DCMultimax.CommandText = "select CardID from CardHolderTable where FirstName = '" & EscapeSQL(Import.Fields("FirstName")) & "' and LastName = '" & EscapeSQL(Import.Fields("LastName")) & "'"
                    Import.CardID = DCMultimax.ExecuteScalar
                End If
            End If

            ' CompanyID comes from the found holder, otherwise from the only company; with several
            ' companies and no holder, the import fails with code 20.
            If Not Import.Fields.ContainsKey("CompanyID") Then
                If Import.CardID Then
                    DCMultimax.CommandText = "select CompanyID from CardHolderTable where CardID=" & Import.CardID
                    Import.Fields("CompanyID") = DCMultimax.ExecuteScalar
                ElseIf CompanyIDs.Count = 1 Then
                    Import.Fields("CompanyID") = CompanyIDs(0)
                Else
                    Throw New Exception(RecordStatuses.More_than_one_company_exists_for_the_selected_customer_code)
                End If
            End If

            If Import.CardID = 0 Then
                'Card does not exist. Will add to database

                Select Case Import.RecordRequest
                    ' New holders are created only for add requests; any other request on an
                    ' unknown card fails with code 4.
                    Case RecordRequests.AddModifyMultipleCards, RecordRequests.AddModify

                        NewCard = True
                        ' Both names are required; without them the import fails with code 2.
                        If Not Import.Fields.ContainsKey("FirstName") OrElse Not Import.Fields.ContainsKey("LastName") Then Throw New Exception(RecordStatuses.The_mandatory_fields_have_not_been_specified_in_this_record)
                        ' Defaults of 0 keep the SqlNumber calls below from failing on missing
                        ' keys.
                        If Not Import.Fields.ContainsKey("PersonIdentifier") Then Import.Fields("PersonIdentifier") = 0
                        If Not Import.Fields.ContainsKey("DeactivateAtThreatLevel") Then Import.Fields("DeactivateAtThreatLevel") = 0
                        If Not Import.Fields.ContainsKey("BadgeFormatID") Then Import.Fields("BadgeFormatID") = 0
                        DCMultimax.CommandText = "insert into CardHolderTable (FirstName,LastName,InitLet,EmployeeNumber,CompanyID,RegionID,PersonIdentifier,DeactivateAtThreatLevel) values (" &
                        FieldOrNull(Import, "FirstName") & "," & FieldOrNull(Import, "LastName") & "," & FieldOrNull(Import, "InitLet") & "," &
                        FieldOrNull(Import, "EmployeeReference") & "," & SqlNumber(Import.Fields("CompanyID")) & ",0," & SqlNumber(Import.Fields("PersonIdentifier")) &
                         "," & SqlNumber(Import.Fields("DeactivateAtThreatLevel")) & ") " &
                         "select scope_identity()"
                        Import.CardID = DCMultimax.ExecuteScalar
                        ' ImageFile and SignatureFile record whether image rows follow; the three
                        ' -1 values are fixed literals.
                        DCMultimax.CommandText = "insert into CardImageTable (CardID,ImageFile,SignatureFile,BadgeFormatID,CardEncodingFormat,CardTrackNumber,CardBPISetting) values (" &
                   Import.CardID & "," & If(Import.Face Is Nothing, 0, 1) & "," & If(Import.Signature Is Nothing, 0, 1) & "," & SqlNumber(Import.Fields("BadgeFormatID")) & ",-1,-1,-1)"
                        DCMultimax.ExecuteNonQuery()
                        If Import.Face IsNot Nothing Then
                            InsertFace(Import, DCMultimax)
                        End If
                        If Import.Signature IsNot Nothing Then
                            InsertSignature(Import, DCMultimax)
                        End If

                        ' The field string is converted to Boolean, so "0" skips the badge format
                        ' and any other number applies it.
                        If Import.Fields("BadgeFormatID") Then
                            PhysicalAccessExists = ApplyBadgeFormat(Import, DCMultimax)
                        End If

                        Dim sb As New StringBuilder
                        sb.Append("insert into CardHolderPersonalDataXrTable (CardID, PersonalDataID, PersonalDataItem, CompanyID, UnassignedPersonalDataID, RegionID, ExpiryDateTime) ")
                        ' PersonalDataN maps to PersonalDataID N-1, so PersonalData3 is stored
                        ' with ID 2; all rows go in one INSERT ... SELECT joined with union all.
                        For n = 1 To 50
                            If Import.Fields.ContainsKey("PersonalData" & n) Then
                                sb.Append(" select " & Import.CardID & "," & n - 1 & ",'" & EscapeSQL(Import.Fields("PersonalData" & n)) & "'," & SqlNumber(Import.Fields("CompanyID")) & ",0,0,'2035-12-31 23:59:59.000' union all")
                            End If
                        Next
                        ' With no personal data, the builder holds only the column list and the
                        ' insert is skipped; otherwise the trailing union all is cut off.
                        If sb.ToString.EndsWith("union all") Then
                            sb = sb.Remove(sb.Length - "union all".Length, "union all".Length)
                            DCMultimax.CommandText = sb.ToString
                            DCMultimax.ExecuteNonQuery()
                        End If

                        ' The flat table always gets one row with all 50 columns, NULL where the
                        ' field is missing or blank.
                        sb.Clear()
                        sb.Append("insert into PersonalDataFlatTable (CardID")
                        For n = 1 To 50
                            sb.Append(",PersonalData" & n)
                        Next
                        sb.Append(") values (" & Import.CardID)
                        For n = 1 To 50
                            sb.Append("," & FieldOrNull(Import, "PersonalData" & n))
                        Next
                        sb.Append(")")
                        DCMultimax.CommandText = sb.ToString
                        DCMultimax.ExecuteNonQuery()
                    Case Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                End Select
            End If


            ' Request handling runs for found and newly created holders alike.
            Select Case Import.RecordRequest
                Case RecordRequests.AddModify, RecordRequests.AddModifyMultipleCards
                    ' A card row is created when none was matched and a CardNumber was given;
                    ' without a PIN, DefaultPIN is used. The numbers computed above go in as
                    ' CardNumber, CustomerCodeNumber and CardIssueLevel, and CardType is written
                    ' as CardFormat.
                    If Import.CardInfoID = 0 AndAlso Import.Fields.ContainsKey("CardNumber") Then
                        If Not Import.Fields.ContainsKey("PIN") Then Import.Fields("PIN") = DefaultPIN
                        NewCardInfo = True
                        DCMultimax.CommandText = "insert into CardInfoTable (PrimaryCard, ExpirationDateTime, CardUsageRemaining" + vbCrLf +
                        ",CardID, CardNumber,CustomerCodeNumber, CardIssueLevel" + vbCrLf +
                        ",ActiveDateTime,InactiveDateTime,PINNumber" + vbCrLf +
                        ",AgencyCode, SystemCode, UnitIDCode, CardFormat" + vbCrLf +
                        ",OrganisationCategory, OrganisationIdentifier, OrganisationAssociation, CredentialSeriesCode, SeiwgLevel" + vbCrLf +
                        ",CardNumberDisplay, CredentialNumber) values (1, '2035-12-31 23:59:59.000', -1" + vbCrLf +
                        "," & Import.CardID & "," & CardNumber & "," & CustomerCode & "," & CardIssueLevel &
                        "," & FieldOrNull(Import, "ActiveDate") & "," & FieldOrNull(Import, "ExpiryDate") & "," & SqlNumber(Import.Fields("PIN")) &
                        "," & SqlNumber(Import.Fields("AgencyCode")) & "," & SqlNumber(Import.Fields("SystemCode")) & ",9999," & Import.CardType & ","
                        ' PIV rows carry the organisation and series codes and use the CardNumber
                        ' field for both CardNumberDisplay and CredentialNumber; other cards get
                        ' zeros there and the CardNumber field only as the display value.
                        If Import.CardType = CardTypeEnum.PIV Then
                            DCMultimax.CommandText &= SqlNumber(Import.Fields("OrganisationCategory")) & "," & SqlNumber(Import.Fields("OrganisationIdentifier")) &
                            "," & SqlNumber(Import.Fields("OrganisationAssociation")) & "," & SqlNumber(Import.Fields("CredentialSeriesCode")) &
                            ",1," & SqlNumber(Import.Fields("CardNumber")) & "," & SqlNumber(Import.Fields("CardNumber"))
                        Else
                            DCMultimax.CommandText &= "0,0,0,0,0," & SqlNumber(Import.Fields("CardNumber")) & ",0"
                        End If

                        DCMultimax.CommandText &= ") " & "select scope_identity()"
                        Import.CardInfoID = DCMultimax.ExecuteScalar
                    End If

                    ' For an existing card row, only non-blank PIN and date fields are written,
                    ' through an update that SqlCommandBuilder generates from this single-table
                    ' select.
                    If Not NewCardInfo Then
                        DCMultimax.CommandText = "select CardInfoID, PINNumber, ActiveDateTime, InactiveDateTime from CardInfoTable where CardInfoID = " & Import.CardInfoID
                        Using da As New SqlDataAdapter(DCMultimax)
                            Using cb As New SqlCommandBuilder(da)
                                da.UpdateCommand = cb.GetUpdateCommand
                                Using dt As New DataTable
                                    da.Fill(dt)
                                    If dt.Rows.Count Then
                                        If Import.HasValue("PIN") Then dt.Rows(0)("PINNumber") = Import.Fields("PIN")
                                        If Import.HasValue("ActiveDate") Then dt.Rows(0)("ActiveDateTime") = Import.Fields("ActiveDate")
                                        If Import.HasValue("ExpiryDate") Then dt.Rows(0)("InactiveDateTime") = Import.Fields("ExpiryDate")
                                        da.Update(dt)
                                    End If
                                End Using
                            End Using
                        End Using
                    End If

                    ' An existing holder gets only the name, initial, identifier, threat level and
                    ' employee number fields that are non-blank in the import.
                    If Not NewCard Then


                        DCMultimax.CommandText = "select CardID, FirstName, LastName, InitLet, EmployeeNumber, PersonIdentifier, DeactivateAtThreatLevel from CardHolderTable where CardID=" & Import.CardID
                        Using da As New SqlDataAdapter(DCMultimax)
                            Using cb As New SqlCommandBuilder(da)
                                da.UpdateCommand = cb.GetUpdateCommand
                                Using dt As New DataTable
                                    da.Fill(dt)
                                    If dt.Rows.Count Then
                                        If Import.HasValue("FirstName") Then dt.Rows(0)("FirstName") = Import.Fields("FirstName")
                                        If Import.HasValue("LastName") Then dt.Rows(0)("LastName") = Import.Fields("LastName")
                                        If Import.HasValue("InitLet") Then dt.Rows(0)("InitLet") = Import.Fields("InitLet")
                                        If Import.HasValue("PersonIdentifier") Then dt.Rows(0)("PersonIdentifier") = Import.Fields("PersonIdentifier")
                                        If Import.HasValue("DeactivateAtThreatLevel") Then dt.Rows(0)("DeactivateAtThreatLevel") = Import.Fields("DeactivateAtThreatLevel")
                                        If Import.HasValue("EmployeeReference") Then dt.Rows(0)("EmployeeNumber") = Import.Fields("EmployeeReference")
                                        da.Update(dt)
                                    End If
                                End Using
                            End Using
                        End Using

                        ' Reads the image row together with the stored image lengths and the
                        ' image-table keys, to decide for each image whether to update it, insert
                        ' it or leave it.
                        DCMultimax.CommandText = "select CardImageID, ImageFile, SignatureFile, BadgeFormatID " _
                    & ",datalength(Face) as FaceLength " _
                    & ",datalength(Signature) as SignatureLength " _
                    & ",CardHolderFaceID, CardHolderSignatureID " _
                    & "from CardImageTable " _
                    & "left join CardHolderFaceTable on CardImageTable.CardID=CardHolderFaceTable.CardID " _
                    & "left join CardHolderSignatureTable on CardImageTable.CardID=CardHolderSignatureTable.CardID " _
                    & "where CardImageTable.CardID=" & Import.CardID
                        ' The update command is written by hand because the select joins three
                        ' tables, which SqlCommandBuilder cannot generate commands for; it also
                        ' needs its connection set, since it was created without one.
                        Using da As New SqlDataAdapter(DCMultimax)
                            da.UpdateCommand = New SqlCommand("update CardImageTable set ImageFile=@ImageFile, SignatureFile=@SignatureFile,BadgeFormatID=@BadgeFormatID where CardImageID=@CardImageID")
                            da.UpdateCommand.Parameters.Add("@ImageFile", SqlDbType.Bit, 1, "ImageFile")
                            da.UpdateCommand.Parameters.Add("@SignatureFile", SqlDbType.Bit, 1, "SignatureFile")
                            da.UpdateCommand.Parameters.Add("@BadgeFormatID", SqlDbType.Int, 4, "BadgeFormatID")
                            da.UpdateCommand.Parameters.Add("@CardImageID", SqlDbType.Int, 4, "CardImageID")
                            da.UpdateCommand.Connection = DCMultimax.Connection

                            Using dt As New DataTable
                                da.Fill(dt)
                                If dt.Rows.Count Then
                                    ' Only a length difference counts as a changed image. The
                                    ' stored image is updated when a row exists, otherwise
                                    ' inserted, and ImageFile is set to 1; an incoming image of
                                    ' the same length as the stored one is not written.
                                    If Import.Face IsNot Nothing AndAlso Import.Face.Length <> SafeInt(dt.Rows(0)("FaceLength")) Then
                                        If SafeInt(dt.Rows(0)("CardHolderFaceID")) Then
                                            DCMultimax.CommandText = "update CardHolderFaceTable set Face = 0x" & GetHexString(Import.Face, -1, False) & " where CardID=" & Import.CardID
                                            DCMultimax.ExecuteNonQuery()
                                        Else
                                            InsertFace(Import, DCMultimax)
                                        End If
                                        dt.Rows(0)("ImageFile") = 1
                                    End If
                                    If Import.Signature IsNot Nothing AndAlso Import.Signature.Length <> SafeInt(dt.Rows(0)("SignatureLength")) Then
                                        If SafeInt(dt.Rows(0)("CardHolderSignatureID")) Then
                                            DCMultimax.CommandText = "update CardHolderSignatureTable set Signature = 0x" & GetHexString(Import.Signature, -1, False) & " where CardID=" & Import.CardID
                                            DCMultimax.ExecuteNonQuery()
                                        Else
                                            InsertSignature(Import, DCMultimax)
                                        End If
                                        dt.Rows(0)("SignatureFile") = 1
                                    End If
                                    ' A non-blank, non-zero badge format that differs from the
                                    ' stored one triggers reapplication of its access template
                                    ' when the format has one.
                                    If Import.HasValue("BadgeFormatID") AndAlso Import.Fields("BadgeFormatID") <> "0" AndAlso Import.Fields("BadgeFormatID") <> dt.Rows(0)("BadgeFormatID") Then
                                        DCMultimax.CommandText = "select BadgeAccessXrID from BadgeAccessXrTable where BadgeFormatID=" & SqlNumber(Import.Fields("BadgeFormatID"))
                                        If SafeInt(DCMultimax.ExecuteScalar) Then
                                            'badgeformat exists
                                            DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
                                            Dim CardHolderAccessXrID As Integer = SafeInt(DCMultimax.ExecuteScalar)
                                            ' Under DirectImportPanelFix, live access rows
                                            ' (MaintFlag not 2) in any of the three tables block
                                            ' reapplication. If all rows were removed or marked,
                                            ' the header ID is treated as 0 so the template is
                                            ' applied again onto the existing header.
                                            If DirectImportPanelFix Then

                                                For Each Table In {"CardHolderAccessGroupXrTable", "CardHolderReaderXrTable", "CardHolderReaderGroupXrTable"}
                                                    DCMultimax.CommandText = "select CardHolderAccessXrID from " & Table & " where CardHolderAccessXrID=" & CardHolderAccessXrID & " and MaintFlag <> 2"
                                                    If SafeInt(DCMultimax.ExecuteScalar) Then
                                                        PhysicalAccessExisted = True
                                                        Exit For
                                                    End If
                                                Next

                                                If Not PhysicalAccessExisted Then
                                                    'Will be reapplying badge format, so set CardHolderAccessXrID to 0
                                                    CardHolderAccessXrID = 0
                                                End If

                                            End If

                                            ' Without DirectImportPanelFix, the template is
                                            ' applied only when the card has no header row at all.
                                            If CardHolderAccessXrID = 0 Then
                                                'reapply badge format
                                                PhysicalAccessExists = ApplyBadgeFormat(Import, DCMultimax)
                                            End If
                                        End If
                                        ' The stored BadgeFormatID is updated even when the format
                                        ' has no template.
                                        dt.Rows(0)("BadgeFormatID") = Import.Fields("BadgeFormatID")
                                    End If
                                    da.Update(dt)
                                End If
                            End Using
                        End Using

                        ' Existing personal-data rows are updated in place through the generated
                        ' update. Missing ones are added through the hand-written insert, which
                        ' fills the fixed columns and passes PersonalDataItem as a 40-character
                        ' NVarChar parameter.
                        DCMultimax.CommandText = "select CardHolderPersonalDataXrID, CardID, PersonalDataID, PersonalDataItem, CompanyID, UnassignedPersonalDataID, RegionID, ExpiryDateTime from CardHolderPersonalDataXrTable where CardID=" & Import.CardID
                        Using da As New SqlDataAdapter(DCMultimax)
                            Using cb As New SqlCommandBuilder(da)
                                da.UpdateCommand = cb.GetUpdateCommand
                                da.InsertCommand = New SqlCommand("insert into CardHolderPersonalDataXrTable (CardID, PersonalDataID, PersonalDataItem, CompanyID, UnassignedPersonalDataID, RegionID, ExpiryDateTime) values (@CardID, @PersonalDataID, @PersonalDataItem, @CompanyID, 0, 0, '2035-12-31 23:59:59.000')")
                                da.InsertCommand.Parameters.Add("@CardID", SqlDbType.Int, 4, "CardID")
                                da.InsertCommand.Parameters.Add("@PersonalDataID", SqlDbType.Int, 4, "PersonalDataID")
                                da.InsertCommand.Parameters.Add("@PersonalDataItem", SqlDbType.NVarChar, 40, "PersonalDataItem")
                                da.InsertCommand.Parameters.Add("@CompanyID", SqlDbType.Int, 4, "CompanyID")
                                Using dt As New DataTable
                                    da.Fill(dt)
                                    For n = 1 To 50
                                        If Import.HasValue("PersonalData" & n) Then
                                            Dim blnExists As Boolean = False
                                            ' Every stored row with that ID gets the new value;
                                            ' when none is found, a new row is added.
                                            For Each dre In dt.Select("PersonalDataID=" & n - 1)
                                                dre("PersonalDataItem") = Import.Fields("PersonalData" & n)
                                                blnExists = True
                                            Next
                                            If Not blnExists Then
                                                Dim drNew = dt.NewRow
                                                drNew("CardID") = Import.CardID
                                                drNew("PersonalDataID") = n - 1
                                                drNew("PersonalDataItem") = Import.Fields("PersonalData" & n)
                                                drNew("CompanyID") = Import.Fields("CompanyID")
                                                dt.Rows.Add(drNew)
                                            End If
                                        End If
                                    Next

                                    da.Update(dt)
                                End Using
                            End Using
                        End Using
                        ' The flat-table row is only updated here, and only when it exists.
                        Dim sb As New StringBuilder
                        sb.Append("select PersonalDataFlatID ")
                        For n = 1 To 50
                            sb.Append(",PersonalData" & n)
                        Next
                        sb.Append(" from PersonalDataFlatTable where CardID=" & Import.CardID)
                        DCMultimax.CommandText = sb.ToString
                        Using da As New SqlDataAdapter(DCMultimax)
                            Using cb As New SqlCommandBuilder(da)
                                da.UpdateCommand = cb.GetUpdateCommand
                                Using dt As New DataTable
                                    da.Fill(dt)
                                    If dt.Rows.Count Then
                                        For n = 1 To 50
                                            If Import.HasValue("PersonalData" & n) Then
                                                dt.Rows(0)("PersonalData" & n) = Import.Fields("PersonalData" & n)
                                            End If
                                        Next
                                        da.Update(dt)
                                    End If
                                End Using
                            End Using
                        End Using
                    End If

                ' Under DirectImportPanelFix nothing is deleted here. Otherwise the card row and
                ' its Card rows go, and when the holder has no other card, the holder, image,
                ' personal-data and access rows go too.
                Case RecordRequests.Delete
                    If DirectImportPanelFix Then
                        CreateDummyRecord = False
                    ElseIf Import.CardInfoID Then
                        DCMultimax.CommandText = "delete from CardInfoTable where CardInfoID=" & Import.CardInfoID
                        DCMultimax.ExecuteNonQuery()
                        DCMultimax.CommandText = "delete from Card where CardHolderId=" & Import.CardInfoID
                        DCMultimax.ExecuteNonQuery()
                        DCMultimax.CommandText = "select CardInfoID from CardInfoTable where CardID=" & Import.CardID
                        ' ExecuteScalar returns Nothing when no card row remains, which compares
                        ' equal to 0.
                        If DCMultimax.ExecuteScalar = 0 Then
                            For Each Table In {"CardHolderTable", "CardImageTable", "CardHolderFaceTable", "CardHolderSignatureTable", "CardHolderPersonalDataXrTable", "PersonalDataFlatTable"}
                                DCMultimax.CommandText = "delete from " & Table & " where CardID=" & Import.CardID
                                DCMultimax.ExecuteNonQuery()
                            Next
                            ClearAccess(Import, DCMultimax)
                        End If
                    Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                    End If

                ' The physical check runs before the change, so a panel row is requested when the
                ' card being inactivated has physical access.
                Case RecordRequests.MakeInactive
                    If Import.CardInfoID Then
                        PhysicalAccessExists = HasPhysicalAccessRightsAssigned(Import, DCMultimax)
                        DCMultimax.CommandText = "update CardInfoTable set Inactive=1, IndividualForcedInactive=1 where CardInfoID=" & Import.CardInfoID
                        DCMultimax.ExecuteNonQuery()
                    Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                    End If

                ' After reactivation a panel row is always requested, whatever the earlier check
                ' returned.
                Case RecordRequests.Reactivate
                    If Import.CardInfoID Then
                        PhysicalAccessExists = HasPhysicalAccessRightsAssigned(Import, DCMultimax)
                        DCMultimax.CommandText = "update CardInfoTable set Inactive=0, IndividualForcedInactive=0 where CardInfoID=" & Import.CardInfoID
                        DCMultimax.ExecuteNonQuery()
                        PhysicalAccessExists = True
                    Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                    End If

                ' Only one right is added per request: the first non-zero of ReaderID,
                ' ReaderGroupID and AccessGroupID.
                Case RecordRequests.AddAccessRight
                    If Import.CardInfoID Then
                        PhysicalAccessExists = AddAccessRight(Import, DCMultimax, Import.GetValueInt("ReaderID"), Import.GetValueInt("ReaderGroupID"), Import.GetValueInt("TimeCodeID"), Import.GetValueInt("AccessGroupID"))
                    Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                    End If

                ' Unlike the other requests, this one does not require a card row; with no access
                ' header, nothing is removed.
                Case RecordRequests.RemoveAccessRight
                    PhysicalAccessExists = RemoveAccessRight(Import, DCMultimax, Import.GetValueInt("ReaderID"), Import.GetValueInt("ReaderGroupID"), Import.GetValueInt("TimeCodeID"), Import.GetValueInt("AccessGroupID"))

                Case RecordRequests.RemoveAllAccessRights
                    If Import.CardID Then
                        PhysicalAccessExists = ClearAccess(Import, DCMultimax)
                    Else
                        Throw New Exception(RecordStatuses.Could_not_find_the_specified_record_in_the_database)
                    End If

            End Select
            ' The panel row carries the holder's names and employee reference, RecordRequest 0,
            ' RecordStatus 0, ImportNow 1 and Guid.Empty as BatchReference. The worker replaces
            ' Guid.Empty on queued imports, so no queued import shares that BatchReference.
            If DirectImportPanelFix Then
                If PhysicalAccessExists Then
                    'Create Data Import record so physical access assigned so panel is downloaded
                    'Note: We don't care about timezones, jobcodes or graphics.
                    RaiseEvent Log("ProcessDirect: Creating data import record to cause panel download: " & Import.LastName)
                    DCImport.CommandText = "insert into DataImportTable (LastName, FirstName, EmployeeReference, RecordRequest, RecordStatus, ImportNow, BatchReference) values (
                                " & FieldOrNull(Import, "LastName") & "," & FieldOrNull(Import, "FirstName") & "," & FieldOrNull(Import, "EmployeeReference") & ",0,0,1,'" & Guid.Empty.ToString & "')"
                    DCImport.ExecuteNonQuery()
                End If
            End If
            ' Success hands the import to the notes stage, skipping the import table.
            If CreateDummyRecord Then
                Import.RecordStatus = RecordStatuses.The_record_has_been_successfully_imported
                Import.Status = ImportStatus.Adding_Notes
            End If

        Catch ex As Exception
            ' Expected failures are thrown with a RecordStatuses member as the message, and the
            ' implicit conversion to String gives its number, so the code is recovered here. Any
            ' other exception is a general error and is also reported through Err.
            If IsNumericNoEx(ex.Message) Then
                Import.RecordStatus = CInt(ex.Message)
            Else
                Import.RecordStatus = RecordStatuses.A_general_error_has_occurred_on_this_record
                RaiseEvent Err(ex)
            End If
            Import.Status = ImportStatus.Fatal_Error
        End Try
    End Sub
    ''' <summary>
    ''' True when the card's access header has a reader, reader group or access group in the
    ''' physical lists, checked in that order and stopping at the first hit. Passing the header ID
    ''' skips its lookup; with no header the result is False. Rows marked MaintFlag=2 are counted
    ''' too.
    ''' </summary>
    Private Function HasPhysicalAccessRightsAssigned(Import As DataImport, DCMultimax As SqlCommand, Optional CardHolderAccessXrID As Integer = 0) As Boolean
        If CardHolderAccessXrID = 0 Then
            DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
            CardHolderAccessXrID = SafeInt(DCMultimax.ExecuteScalar)
        End If
        If CardHolderAccessXrID Then

            DCMultimax.CommandText = "select ReaderID from CardHolderReaderXrTable where CardHolderAccessXrID=" & CardHolderAccessXrID & " and ReaderID in (" & Common.ListToString(PhysicalReaders) & ")"
            If SafeInt(DCMultimax.ExecuteScalar) Then HasPhysicalAccessRightsAssigned = True

            If Not HasPhysicalAccessRightsAssigned Then
                DCMultimax.CommandText = "select ReaderGroupID from CardHolderReaderGroupXrTable where CardHolderAccessXrID=" & CardHolderAccessXrID & " and ReaderGroupID in (" & Common.ListToString(PhysicalReaderGroups) & ")"
                If SafeInt(DCMultimax.ExecuteScalar) Then HasPhysicalAccessRightsAssigned = True
            End If
            If Not HasPhysicalAccessRightsAssigned Then
                DCMultimax.CommandText = "select AccessGroupID from CardHolderAccessGroupXrTable where CardHolderAccessXrID=" & CardHolderAccessXrID & " and AccessGroupID in (" & Common.ListToString(PhysicalAccessGroups) & ")"
                If SafeInt(DCMultimax.ExecuteScalar) Then HasPhysicalAccessRightsAssigned = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Removes all of a card's access rights. Under DirectImportPanelFix, if any right is physical,
    ''' every right is marked MaintFlag=2, the header is kept and True is returned; otherwise all
    ''' rights and the header are deleted and False is returned.
    ''' </summary>
    Private Function ClearAccess(Import As DataImport, DCMultimax As SqlCommand) As Boolean
        Dim DoDeletesOnRightTable As Boolean = True
        DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
        Dim CardHolderAccessXrID As Integer = SafeInt(DCMultimax.ExecuteScalar)
        If CardHolderAccessXrID Then

            If DirectImportPanelFix Then
                ClearAccess = HasPhysicalAccessRightsAssigned(Import, DCMultimax, CardHolderAccessXrID)
                If ClearAccess Then
                    For Each Table In {"CardHolderAccessGroupXrTable", "CardHolderReaderXrTable", "CardHolderReaderGroupXrTable"}
                        DCMultimax.CommandText = "update " & Table & " set MaintFlag=2 where CardHolderAccessXrID=" & CardHolderAccessXrID
                        DCMultimax.ExecuteNonQuery()
                    Next

                    DoDeletesOnRightTable = False
                End If
            End If

            If DoDeletesOnRightTable Then
                For Each Table In {"CardHolderAccessGroupXrTable", "CardHolderReaderXrTable", "CardHolderReaderGroupXrTable"}
                    DCMultimax.CommandText = "delete from " & Table & " where CardHolderAccessXrID=" & CardHolderAccessXrID
                    DCMultimax.ExecuteNonQuery()
                Next

                DCMultimax.CommandText = "delete from CardHolderAccessXrTable where CardID=" & Import.CardID
                DCMultimax.ExecuteNonQuery()
            End If
        End If
    End Function
    ''' <summary>
    ''' Adds one right, first creating the card's access header with threat levels 1 and 0 when
    ''' needed. A row with the same reader or reader group and time code, or the same access group,
    ''' is not added twice. Returns whether the item is physical.
    ''' </summary>
    Private Function AddAccessRight(Import As DataImport, DCMultimax As SqlCommand, ReaderID As Integer, ReaderGroupID As Integer, TimeCodeID As Integer, AccessGroupID As Integer) As Boolean
        DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
        Dim CardHolderAccessXrID As Integer = SafeInt(DCMultimax.ExecuteScalar)
        If CardHolderAccessXrID = 0 Then
            DCMultimax.CommandText = "insert into CardHolderAccessXrTable (CardID, CompanyID, IsValid, AccessID
                ,AltActiveDate,AltInactiveDate,IsEnabled
                ,ActivateAtThreatLevel, DeactivateAtThreatLevel, IsThreatValid) values (
                " & Import.CardID & "," & SqlNumber(Import.Fields("CompanyID")) & ",1,0
                ,'1992-01-01 00:00:00.000', '2035-12-31 23:59:59.000', 1
                ,1,0,1) select scope_identity()"
            CardHolderAccessXrID = DCMultimax.ExecuteScalar

        End If
        If ReaderID Then

            AddAccessRight = PhysicalReaders.Contains(ReaderID)

            DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderReaderXrTable where CardHolderAccessXrID = " & CardHolderAccessXrID & " and ReaderID=" & ReaderID & " and TimeCodeID=" & TimeCodeID
            If SafeInt(DCMultimax.ExecuteScalar) = 0 Then
                DCMultimax.CommandText = "Insert into CardHolderReaderXrTable (CardHolderAccessXrID, ReaderID, TimeCodeID, RelayGroupID, MaintFlag) values (
                    " & CardHolderAccessXrID & "," & ReaderID & "," & TimeCodeID & ",0,0)"
                DCMultimax.ExecuteNonQuery()
            End If
        ElseIf ReaderGroupID Then

            AddAccessRight = PhysicalReaderGroups.Contains(ReaderGroupID)

            DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderReaderGroupXrTable where CardHolderAccessXrID = " & CardHolderAccessXrID & " and ReaderGroupID=" & ReaderGroupID & " and TimeCodeID=" & TimeCodeID
            If SafeInt(DCMultimax.ExecuteScalar) = 0 Then
                DCMultimax.CommandText = "Insert into CardHolderReaderGroupXrTable (CardHolderAccessXrID, ReaderGroupID, TimeCodeID, MaintFlag) values (
                    " & CardHolderAccessXrID & "," & ReaderGroupID & "," & TimeCodeID & ",0)"
                DCMultimax.ExecuteNonQuery()
            End If
        ElseIf AccessGroupID Then

            AddAccessRight = PhysicalAccessGroups.Contains(AccessGroupID)

            DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessGroupXrTable where CardHolderAccessXrID = " & CardHolderAccessXrID & " and AccessGroupID=" & AccessGroupID
            If SafeInt(DCMultimax.ExecuteScalar) = 0 Then
                DCMultimax.CommandText = "Insert into CardHolderAccessGroupXrTable (CardHolderAccessXrID, AccessGroupID, MaintFlag) values (
                    " & CardHolderAccessXrID & "," & AccessGroupID & ",0)"
                DCMultimax.ExecuteNonQuery()
            End If
        End If
    End Function
    ''' <summary>
    ''' Removes one right. A physical item under DirectImportPanelFix is marked MaintFlag=2 and True
    ''' is returned; otherwise the row is deleted, and the header goes too when no rights of any
    ''' kind remain.
    ''' </summary>
    Private Function RemoveAccessRight(Import As DataImport, DCMultimax As SqlCommand, ReaderID As Integer, ReaderGroupID As Integer, TimeCodeID As Integer, AccessGroupID As Integer) As Boolean
        DCMultimax.CommandText = "select CardHolderAccessXrID from CardHolderAccessXrTable where CardID=" & Import.CardID
        Dim CardHolderAccessXrID As Integer = SafeInt(DCMultimax.ExecuteScalar)
        If CardHolderAccessXrID Then
            Dim DoDeletesOnRightTable As Boolean = True
            If DirectImportPanelFix Then
                RemoveAccessRight = IsPhysicalAccess(ReaderID, ReaderGroupID, AccessGroupID)
                DoDeletesOnRightTable = Not RemoveAccessRight
            End If
            If DoDeletesOnRightTable Then
                DCMultimax.CommandText = "delete from "
            Else
                DCMultimax.CommandText = "update "
            End If
            ' The text is built with an @update placeholder after the table name, swapped below
            ' for the set clause or for nothing. Example: reader 7, time code 2, header 5,
            ' physical gives "update CardHolderReaderXrTable set MaintFlag=2 where ReaderID=7 and
            ' TimeCodeID=2 and CardHolderAccessXrID=5".
            If ReaderID Then
                DCMultimax.CommandText &=
                "CardHolderReaderXrTable @update where ReaderID=" & ReaderID & " and TimeCodeID=" & TimeCodeID
            ElseIf ReaderGroupID Then
                DCMultimax.CommandText &=
                "CardHolderReaderGroupXrTable @update where ReaderGroupID=" & ReaderGroupID & " and TimeCodeID=" & TimeCodeID

            ElseIf AccessGroupID Then
                DCMultimax.CommandText &=
                "CardHolderAccessGroupXrTable @update where AccessGroupID=" & AccessGroupID

            End If
            DCMultimax.CommandText &= " and CardHolderAccessXrID=" & CardHolderAccessXrID
            If DoDeletesOnRightTable Then
                DCMultimax.CommandText = DCMultimax.CommandText.Replace("@update", "")
            Else
                DCMultimax.CommandText = DCMultimax.CommandText.Replace("@update", "set MaintFlag=2")
            End If
            DCMultimax.ExecuteNonQuery()
            ' The loop stops querying at the first table that still holds a row for the header;
            ' the header is deleted only when none does.
            If DoDeletesOnRightTable Then
                Dim Remains As Integer
                For Each Table In {"CardHolderAccessGroupXrTable", "CardHolderReaderXrTable", "CardHolderReaderGroupXrTable"}
                    If Remains = 0 Then
                        DCMultimax.CommandText = "select CardHolderAccessXrID from " & Table & " where CardHolderAccessXrID=" & CardHolderAccessXrID
                        Remains = SafeInt(DCMultimax.ExecuteScalar)
                    End If
                Next
                If Remains = 0 Then
                    DCMultimax.CommandText = "delete from CardHolderAccessXrTable where CardID=" & Import.CardID
                    DCMultimax.ExecuteNonQuery()
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Parses with the invariant culture and writes the number back out for SQL: " -7 " gives -7
    ''' and "1e3" gives 1000. Empty or non-numeric text throws a FormatException.
    ''' </summary>
    Private Function SqlNumber(Value As String) As String
        Return Decimal.Parse(Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' A missing or empty field becomes the SQL keyword NULL. Otherwise the value is returned bare
    ''' when IsInt is set, or quoted after EscapeSQL.
    ''' </summary>
    Private Function FieldOrNull(Import As DataImport, Field As String, Optional IsInt As Boolean = False) As String
        Dim s As String = ""
        If Import.Fields.ContainsKey(Field) Then s = Import.Fields(Field)
        If s = "" Then
            Return "NULL"
        ElseIf IsInt Then
            Return s
        Else
            Return "'" & EscapeSQL(s) & "'"
        End If
    End Function
    ''' <summary>
    ''' Loads the card's stored badge format and personal data once per import, for the
    ''' mandatory-field and badge-format options in ConvertImportToSQL.
    ''' </summary>
    Public Sub CheckExisting(Import As DataImport, DCMultimax As SqlCommand)
        If Not Import.ExistingChecked Then
            GetCardID(Import, DCMultimax)
            If Import.CardID Then
                DCMultimax.CommandText = "select BadgeFormatID from CardImageTable where CardID = " & Import.CardID
                Import.ExistingBadgeFormatID = DCMultimax.ExecuteScalar
                DCMultimax.CommandText = "select PersonalDataItem, PersonalDataID from CardHolderPersonalDataXrTable where CardID = " & Import.CardID
                ' Visitors use the visitor table: CardHolderPersonalDataXrTable becomes
                ' VisitorPersonalDataXrTable.
                If Import.Visitor Then DCMultimax.CommandText = DCMultimax.CommandText.Replace("CardHolder", "Visitor")
                Using dr = DCMultimax.ExecuteReader
                    While dr.Read
                        ' Zero-based PersonalDataID becomes the one-based field name, so ID 0
                        ' gives PersonalData1.
                        Import.ExistingPDF("PersonalData" & CInt(dr("PersonalDataID")) + 1) = SafeNull(dr("PersonalDataItem"))
                    End While
                End Using
            End If
            Import.ExistingChecked = True
        End If
    End Sub
    ''' <summary>
    ''' Finds the card and holder with an equality WHERE clause built from the identifying fields
    ''' this installation and card type use, falling back to names. An employee reference overrides
    ''' everything when that option is on. The first matching row fills CardID, CardInfoID,
    ''' CompanyID, CardNumber and CustomerCodeNumber; with no match they keep their values.
    ''' </summary>
    Public Sub GetCardID(Import As DataImport, DCMultimax As SqlCommand)
        Dim dict As New Dictionary(Of String, String)
        Dim sb As New StringBuilder
        Select Case SMSInstallationType
            Case SMSInstallationTypeEnum.Standard
                If Import.Fields.ContainsKey("CardNumber") Then dict("CardNumber") = Import.Fields("CardNumber")
                If Import.Fields.ContainsKey("CustomerCode") Then dict("CustomerCodeNumber") = Import.Fields("CustomerCode")
            Case Else
                If Import.Fields.ContainsKey("CredentialIssueLevel") Then dict("CardIssueLevel") = Import.Fields("CredentialIssueLevel")
                Select Case Import.CardType
                    Case CardTypeEnum.PIV
                        If Import.Fields.ContainsKey("SystemCode") Then dict("SystemCode") = Import.Fields("SystemCode")
                        If Import.Fields.ContainsKey("AgencyCode") Then dict("AgencyCode") = Import.Fields("AgencyCode")
                        If Import.Fields.ContainsKey("CredentialSeriesCode") Then dict("CredentialSeriesCode") = Import.Fields("CredentialSeriesCode")
                        If Import.Fields.ContainsKey("OrganisationIdentifier") Then dict("OrganisationIdentifier") = Import.Fields("OrganisationIdentifier")
                        If Import.Fields.ContainsKey("OrganisationCategory") Then dict("OrganisationCategory") = Import.Fields("OrganisationCategory")
                        If Import.Fields.ContainsKey("OrganisationAssociation") Then dict("OrganisationAssociation") = Import.Fields("OrganisationAssociation")
                        If Import.Fields.ContainsKey("PersonIdentifier") Then dict("PersonIdentifier") = Import.Fields("PersonIdentifier")
                        ' From version Major 8, a PIV CardNumber field is matched against
                        ' CredentialNumber; earlier versions match it against CardNumber.
                        If SMSVersion.Major >= 8 Then
                            If Import.Fields.ContainsKey("CardNumber") Then
                                dict("CredentialNumber") = Import.Fields("CardNumber")
                            End If
                        Else
                            If Import.Fields.ContainsKey("CardNumber") Then
                                dict("CardNumber") = Import.Fields("CardNumber")
                            End If
                        End If
                    Case Else
                        ' For non-PIV HSE cards, values for which SafeInt gives 0 are left out of
                        ' the match.
                        If Import.Fields.ContainsKey("CardNumber") AndAlso SafeInt(Import.Fields("CardNumber")) Then
                            dict("CardNumber") = Import.Fields("CardNumber")
                        End If
                        If Import.Fields.ContainsKey("CredentialNumber") AndAlso
                            SafeInt(Import.Fields("CredentialNumber")) Then
                            dict("CustomerCodeNumber") = Import.Fields("CredentialNumber")
                        End If

                End Select
        End Select
        ' Names join the match when UseNameXrLookup is set or when nothing else identified the
        ' card.
        If UseNameXrLookup OrElse dict.Count = 0 Then
            If Import.Fields.ContainsKey("FirstName") Then dict("FirstName") = Trim(Import.Fields("FirstName"))
            If Import.Fields.ContainsKey("LastName") Then dict("LastName") = Trim(Import.Fields("LastName"))
        End If
        ' UseEmpRefXrLookup with an EmployeeReference discards every other criterion.
        If UseEmpRefXrLookup AndAlso Import.Fields.ContainsKey("EmployeeReference") Then
            dict.Clear()
            dict("EmployeeNumber") = Import.Fields("EmployeeReference")
        End If

        sb.Append("Select CardInfoTable.CardInfoID, CardInfoTable.CardID, CompanyID, CardNumber, CustomerCodeNumber from CardInfoTable inner join CardHolderTable on CardInfoTable.CardID = CardHolderTable.CardID where")
        For Each kvp In dict
            If kvp.Value.Length Then
                sb.Append(" " & kvp.Key & " = '" & EscapeSQL(kvp.Value.Trim) & "' and")
            End If
        Next
        ' Cuts the final "and". Example: CardNumber 100 and CustomerCodeNumber 5 give "... where
        ' CardNumber = '100' and CustomerCodeNumber = '5' ".
        sb.Remove(sb.Length - "and".Length, "and".Length)
        DCMultimax.CommandText = sb.ToString
        Using dr = DCMultimax.ExecuteReader
            If dr.Read Then
                Import.CardID = dr("CardID")
                Import.CardInfoID = dr("CardInfoID")
                Import.CompanyID = dr("CompanyID")
                Import.CardNumber = dr("CardNumber")
                Import.CustomerCodeNumber = dr("CustomerCodeNumber")
            Else
                Log_("Get CardID. No match. sql: " & DCMultimax.CommandText, Import)
            End If
        End Using
        Log_("CardID: " & Import.CardID, Import)
        ' Finding the card counts as activity, which restarts the 30-second stall window.
        If Import.CardID Then Import.LastActivityDate = Now
    End Sub
    Public UseNameXrLookup As Boolean
    Public UseEmpRefXrLookup As Boolean
    ''' <summary>
    ''' Writes the strings one per line with a "..." line between items: a, b gives the lines a,
    ''' ..., b. A single item gives just that line, and an empty list gives an empty string.
    ''' </summary>
    Public Function ConvertListOfStringToString(ListOfString As List(Of String)) As String
        Dim sb As New Text.StringBuilder
        For n = 0 To ListOfString.Count - 1
            sb.AppendLine(ListOfString(n))
            If ListOfString.Count > 1 Then
                If ListOfString.Count - 1 <> n Then
                    sb.AppendLine("...")
                End If
            End If

        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Builds the INSERT for one DataImportTable row and returns its text. With a main-database
    ''' command, it first fetches an automatic credential number, makes sure system parameters are
    ''' loaded, and applies the mandatory-field and badge-format options, which may change Fields.
    ''' Without one, Fields is used as it is.
    ''' </summary>
    Public Function ConvertImportToSQL(Import As DataImport, Optional DCMultimax As SqlCommand = Nothing) As String
        Dim sb As New System.Text.StringBuilder
        If DCMultimax IsNot Nothing Then

            If Import.AutoCredentialNumber Then
                ' The command type is switched for the stored procedure and set back to Text, so
                ' later queries on the shared command run as text.
                DCMultimax.CommandType = CommandType.StoredProcedure
                DCMultimax.CommandText = "NextCredentialCodeQuery"
                Import.CredentialNumberFromStoredProcedure = DCMultimax.ExecuteScalar()
                RaiseEvent CredentialNumberPopulated(Import)
            End If

            DCMultimax.CommandType = CommandType.Text

            If MandatoryCardHolderPDF Is Nothing Then DetectSystemParameters(DCMultimax, Nothing) 'so PDF mandatory settings available

            If AutoMandatoryPDF OrElse AutoDontReplaceBadgeFormat Then
                CheckExisting(Import, DCMultimax)
            End If

            If AutoMandatoryPDF Then FillInMandatoryPDF(Import)

            If AutoDontReplaceBadgeFormat Then
                ' ExistingBadgeFormatID is an Integer, so the field string is compared
                ' numerically.
                If Import.CardID AndAlso Import.Fields.ContainsKey("BadgeFormatID") AndAlso
                        Import.ExistingBadgeFormatID <> Import.Fields("BadgeFormatID") Then
                    Import.Fields.Remove("BadgeFormatID")
                End If
            End If
        End If
        sb.AppendLine("insert into " + If(Import.Visitor, "Visitor", "") + "DataImportTable (")
        sb.AppendLine("BatchReference")

        sb.AppendLine(",ImportNow")
        sb.AppendLine(",RecordRequest")

        ' RecordStatus is left out when images follow, so the worker can set it to 0 only after
        ' the image rows are in.
        If Import.Face Is Nothing AndAlso Import.Signature Is Nothing Then
            sb.AppendLine(",RecordStatus")
        End If
        ' ImportNow is always 1.
        Dim ImportNow As Integer = 1
        For Each kvp In Import.Fields
            ' Column names go in brackets with ] doubled, so a key containing ] still forms one
            ' identifier.
            sb.AppendLine(",[" & kvp.Key.Replace("]", "]]") & "]")

        Next
        sb.AppendLine(") values (")
        sb.AppendLine("'" & Import.GUID.ToString & "'")

        sb.AppendLine("," & ImportNow)
        sb.AppendLine("," & CInt(Import.RecordRequest))

        If Import.Face Is Nothing AndAlso Import.Signature Is Nothing Then
            sb.AppendLine(",0")
        End If
        For Each kvp In Import.Fields
            ' Every value is sent as a quoted string after TrimField and EscapeSQL. Both loops
            ' walk the same dictionary, so the values line up with the column list.
            sb.AppendLine(",'" & EscapeSQL(TrimField(kvp.Key, kvp.Value)) & "'")
        Next
        ' The identity returned here becomes the import's RecordCount.
        sb.AppendLine(") select scope_identity()")
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Polls the import database every 500 ms until this import's rows show a verdict, for callers
    ''' that wait synchronously. Success returns with RecordFound True; a failure code throws with
    ''' the importer's message; a record still pending past the timeout throws with " (timeout)"
    ''' appended. Without a command, it opens its own connection and closes it at the end.
    ''' </summary>
    Public Sub GetImportStatus(ByRef Import As DataImport, Optional DCImport As SqlCommand = Nothing,
Optional Timeout_ As Integer = Nothing, Optional ByRef RecordFound As Boolean = Nothing,
Optional BatchSupport As Boolean = Nothing)


        ' Nothing for an Integer is 0, so omitting Timeout_ or passing 0 both mean the Timeout
        ' field.
        If Timeout_ = Nothing Then Timeout_ = Timeout

        Dim cn As New SqlConnection(GetCnString(Server, "multimaxImport", False, False, "", "", 15, False))
        Dim cnIsLocal As Boolean
        If DCImport Is Nothing Then

            DCImport = New SqlCommand("", cn)
            cnIsLocal = True
            cn.Open()
        End If

        Try
            Dim dr As SqlDataReader
            Dim StartTime As DateTime = Now
            Do

                Threading.Thread.Sleep(500)
                ' Because of the join with MessageTable, a row whose RecordStatus has no message
                ' entry is not returned, so the import keeps its earlier status for that pass.
                DCImport.CommandText = "SELECT  DataImportTable.RecordCount, MessageTable.RecordStatus, " &
                " MessageTable.Message FROM         MessageTable INNER JOIN " +
                If(Import.Visitor, "Visitor", "") + "DataImportTable ON MessageTable.RecordStatus = " +
                If(Import.Visitor, "Visitor", "") + "DataImportTable.RecordStatus where BatchReference = '" & Import.GUID.ToString & "'"
                dr = DCImport.ExecuteReader
                Dim Count As Integer = 0
                Dim CountNon0 As Integer = 0
                ' With BatchSupport, several rows share one BatchReference; lookup keeps the
                ' status last read for each RecordCount.
                Dim lookup As New Dictionary(Of Integer, Integer)
                Dim statusmessages As New Dictionary(Of Integer, String)
                While dr.Read
                    Import.RecordStatus = dr("RecordStatus")
                    Import.RecordStatusMessage = dr("Message")
                    RecordFound = True

                    Count += 1
                    If dr("RecordStatus") <> RecordStatuses.The_record_has_not_been_imported_yet Then CountNon0 += 1
                    lookup(dr("RecordCount")) = dr("RecordStatus")
                    statusmessages(dr("RecordStatus")) = dr("Message")

                End While
                dr.Close()
                ' In batch mode the reported status is that of the first row that is not a
                ' success, so one failed or pending row outweighs the rest.
                If BatchSupport Then
                    For Each kvp In lookup
                        If kvp.Value <> RecordStatuses.The_record_has_been_successfully_imported Then
                            Import.RecordStatus = kvp.Value
                            Import.RecordStatusMessage = statusmessages(Import.RecordStatus)
                            Exit For
                        End If
                    Next
                End If

                If ErrorRecordStatusesToIgnore.ContainsKey(Import.RecordRequest) AndAlso
                        ErrorRecordStatusesToIgnore(Import.RecordRequest).Contains(Import.RecordStatus) Then
                    Import.RecordStatus = RecordStatuses.The_record_has_been_successfully_imported
                End If

                'Mixed Group reader Issue. When you remove from one group, the CardID record also gets deleted (as far as I can tell), leaving no further records when you try to remove the 2nd item from group.
                'For now, we'll just wave that error aside, and mark it as complete 
                If Import.RecordStatus = RecordStatuses.The_access_code_already_exists Then
                    Import.RecordStatus = RecordStatuses.The_record_has_been_successfully_imported
                End If

                ' Batch example: three rows at 1, 1 and 0 report 0 and keep polling; at 1, 1 and 7
                ' every row has answered, so the call throws with the message for 7; at 1, 1 and 1
                ' it returns. Outside batch mode, the last row read decides at once.
                Select Case Import.RecordStatus
                    Case -1, RecordStatuses.The_record_has_not_been_imported_yet
                        If DateDiff(DateInterval.Second, StartTime, Now) > Timeout_ Then
                            Throw New Exception(Import.RecordStatusMessage & " (timeout)")
                        End If

                    Case RecordStatuses.The_record_has_been_successfully_imported
                        If BatchSupport Then
                            If Count = CountNon0 Then
                                RecordFound = True
                                Exit Do
                            End If
                            Continue Do
                        End If
                        RecordFound = True
                        Exit Do
                    Case Else
                        If BatchSupport Then
                            If Count = CountNon0 Then
                                Throw New Exception(Import.RecordStatusMessage)
                            End If
                            Continue Do
                        End If
                        Throw New Exception(Import.RecordStatusMessage)
                End Select
            Loop
        Finally
            ' Only a connection opened here is closed; a caller's command is left open.
            If cnIsLocal Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Waits until CardID becomes non-zero, either by calling GetCardID itself every 500 ms or by
    ''' waiting for another thread such as the worker to set it. It throws after Timeout seconds;
    ''' this parameter hides the class field of the same name.
    ''' </summary>
    Public Sub WaitForCardID(Import As DataImport, Optional CallGetCardID As Boolean = False, Optional DCMultimax As SqlCommand = Nothing, Optional Timeout As Integer = 30)
        Dim StartTime As DateTime = Now

        Do While Import.CardID = 0
            If CallGetCardID Then GetCardID(Import, DCMultimax)
            If Import.CardID = 0 Then Threading.Thread.Sleep(500)
            If DateDiff(DateInterval.Second, StartTime, Now) > Timeout Then
                Throw New Exception("Timeout getting CardID")
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Maps RecordStatus codes to message text, loaded once from MessageTable by the worker.
    ''' </summary>
    Public Messages As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Prefixes every message with "DataImporter: " and, for an import, its GUID and Tag, then
    ''' raises Log.
    ''' </summary>
    Private Sub Log_(s As String, Optional Import As DataImport = Nothing)
        s = "DataImporter: " & If(Import Is Nothing, "", Import.GUID.ToString & ": " & Import.Tag & ": ") & s
        RaiseEvent Log(s)
    End Sub
    ''' <summary>
    ''' When True, ClearImportsThread leaves the import-table rows in place.
    ''' </summary>
    Public KeepImportedSQL As Boolean = False
End Class
