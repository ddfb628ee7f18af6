' Declares the operations of a WCF client for the new service, each as a synchronous method plus a
' Begin/End pair. Request and reply are wrapped elements named after the operation and its
' parameters, and the reply value sits in an element named after the operation plus Result. Each
' default action joins the contract namespace, the interface name and the operation name, so
' renaming the interface, a method or a parameter changes the messages on the wire. No operation
' is marked one-way, so even the Sub operations wait for a reply and rethrow server faults.
Imports System.ServiceModel

Namespace SMSXmlWebService8

    ''' <summary>
    ''' Service contract of the access-control server's SMS XML web service (new generation), as
    ''' SMSXMLWebServiceClient implements it. ConfigurationName is the contract that the
    ''' web.config client endpoint names. Each operation has a synchronous form and a Begin/End
    ''' pair (AsyncPattern) that shares its action.
    ''' </summary>
    <ServiceContract([Namespace]:="http://QUARIRIA.com", ConfigurationName:="SMSXmlWebService8.ISMSXMLWebService")> _
    Public Interface ISMSXMLWebService

        ''' <summary>
        ''' Returns an array; a reply with a nil result arrives as Nothing rather than as an empty
        ''' array.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetActivity(ByVal ActivityRequest As XML_ActivityRequest) As XML_Activity()

        ''' <summary>
        ''' WCF strips the Begin prefix to pair this with QUARIRIAGetActivity as one operation. It
        ''' requires the parameters before callback and asyncState to match the synchronous form in
        ''' name and type, or loading the contract fails.
        ''' </summary>
        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetActivity(ByVal ActivityRequest As XML_ActivityRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' End has no OperationContract of its own. It must get the IAsyncResult its Begin
        ''' returned, blocks until the reply is in, and throws any fault there.
        ''' </summary>
        Function EndQUARIRIAGetActivity(ByVal result As System.IAsyncResult) As XML_Activity()

        ''' <summary>
        ''' Takes one request and returns one record. QUARIRIAGetLastReadersUsedForCardHolder, by
        ''' contrast, takes its own request type and returns an array of the same record type.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetLastReaderUsedForCardHolder(ByVal lastReaderUsedForCardHolderRequest As XML_LastReaderUsedForCardHolderRequest) As XML_LastReaderUsedForCardHolder

        ''' <summary>
        ''' The async form of a single-record query: its End returns the one record, not an array.
        ''' </summary>
        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetLastReaderUsedForCardHolder(ByVal lastReaderUsedForCardHolderRequest As XML_LastReaderUsedForCardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetLastReaderUsedForCardHolder(ByVal result As System.IAsyncResult) As XML_LastReaderUsedForCardHolder

        ''' <summary>
        ''' The parameter name starts in lower case, and that casing is the element name sent.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetLastReadersUsedForCardHolder(ByVal lastReadersUsedForCardHolderRequest As XML_LastReadersUsedForCardHolderRequest) As XML_LastReaderUsedForCardHolder()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetLastReadersUsedForCardHolder(ByVal lastReadersUsedForCardHolderRequest As XML_LastReadersUsedForCardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetLastReadersUsedForCardHolder(ByVal result As System.IAsyncResult) As XML_LastReaderUsedForCardHolder()

        ''' <summary>
        ''' This operation and the reader-group one that follows return the same XML_CardTransaction
        ''' array and differ only in request type.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetLastCardTransactionsForAReader(ByVal lastCardTransactionsForAReaderRequest As XML_LastCardTransactionsForAReaderRequest) As XML_CardTransaction()

        ''' <summary>
        ''' Begin sends the request and returns; the callback runs when the reply arrives, possibly
        ''' on another thread, with asyncState available as the result's AsyncState.
        ''' </summary>
        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetLastCardTransactionsForAReader(ByVal lastCardTransactionsForAReaderRequest As XML_LastCardTransactionsForAReaderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' Called from inside the callback, End returns without blocking, since the reply is
        ''' complete by then.
        ''' </summary>
        Function EndQUARIRIAGetLastCardTransactionsForAReader(ByVal result As System.IAsyncResult) As XML_CardTransaction()

        <OperationContract()> _
        Function QUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal lastCardTransactionsForAReaderGroupRequest As XML_LastCardTransactionsForAReaderGroupRequest) As XML_CardTransaction()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal lastCardTransactionsForAReaderGroupRequest As XML_LastCardTransactionsForAReaderGroupRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal result As System.IAsyncResult) As XML_CardTransaction()

        <OperationContract()> _
        Sub QUARIRIASendPCDoorControlAccessCommand(ByVal PCDoorControlRequest As XML_PCDoorControlRequest)

        ''' <summary>
        ''' Begin forms of Sub operations still return IAsyncResult; their End is a Sub that only
        ''' completes the call.
        ''' </summary>
        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIASendPCDoorControlAccessCommand(ByVal PCDoorControlRequest As XML_PCDoorControlRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' Calling this End is still needed to learn whether the server raised a fault.
        ''' </summary>
        Sub EndQUARIRIASendPCDoorControlAccessCommand(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' The three alarm-adding operations take arrays of different types: XML_ExtendedAlarm
        ''' here, and XML_Alarm and XML_AlarmCommandLine further down. All three name the parameter
        ''' alarm, which becomes the wire element name.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIAAddExtendedAlarms(ByVal alarm() As XML_ExtendedAlarm)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAAddExtendedAlarms(ByVal alarm() As XML_ExtendedAlarm, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAAddExtendedAlarms(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' The three edit operations each take one document object and return nothing, so their
        ''' reply carries no data.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIAEditReaderGroup(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAEditReaderGroup(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAEditReaderGroup(ByVal result As System.IAsyncResult)

        <OperationContract()> _
        Sub QUARIRIAEditFloorGroup(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAEditFloorGroup(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAEditFloorGroup(ByVal result As System.IAsyncResult)

        <OperationContract()> _
        Sub QUARIRIAEditAccessCode(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAEditAccessCode(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAEditAccessCode(ByVal result As System.IAsyncResult)

        <OperationContract()> _
        Sub QUARIRIARename(ByVal RenameRequest As XML_RenameRequest)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIARename(ByVal RenameRequest As XML_RenameRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIARename(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' This setter and QUARIRIASetCardHoldersAntipassbackToNeutral take the same request type,
        ''' so one request object can be sent to either. The current zone is read back through
        ''' QUARIRIAGetCurrentAntiPassbackZone, which takes a separate request type.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIASetCardHoldersAntipassbackZone(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIASetCardHoldersAntipassbackZone(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIASetCardHoldersAntipassbackZone(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' Returns a single XML_CurrentAntiPassbackForCardHolder, not an array.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetCurrentAntiPassbackZone(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest) As XML_CurrentAntiPassbackForCardHolder

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetCurrentAntiPassbackZone(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetCurrentAntiPassbackZone(ByVal result As System.IAsyncResult) As XML_CurrentAntiPassbackForCardHolder

        <OperationContract()> _
        Sub QUARIRIASetCardHoldersAntipassbackToNeutral(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' The only operation whose name lacks the prefix the others share, and its action and
        ''' wrapper element names lack it too. It takes an Integer and returns a String.
        ''' </summary>
        <OperationContract()> _
        Function GetData(ByVal value As Integer) As String

        <OperationContract(AsyncPattern:=True)> _
        Function BeginGetData(ByVal value As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndGetData(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' With no parameters, the request wrapper is an empty QUARIRIALogin element, and the
        ''' Boolean comes back in QUARIRIALoginResult.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIALogin() As Boolean

        ''' <summary>
        ''' Begin forms of parameterless operations take only callback and asyncState.
        ''' </summary>
        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIALogin(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIALogin(ByVal result As System.IAsyncResult) As Boolean

        ''' <summary>
        ''' Returns the data contract whose member list matches the older generation's
        ''' XML_SystemParameters, though here DataContractSerializer reads it instead of
        ''' XmlSerializer.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetSystemParameters() As XML_SystemParameters

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetSystemParameters(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetSystemParameters(ByVal result As System.IAsyncResult) As XML_SystemParameters

        <OperationContract()> _
        Function QUARIRIAGetImportRecordRequests() As XML_ImportRecordRequest()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetImportRecordRequests(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetImportRecordRequests(ByVal result As System.IAsyncResult) As XML_ImportRecordRequest()

        ''' <summary>
        ''' Takes and returns the same status document type that QUARIRIAImportCardHolderData
        ''' returns, so a document from the import can be passed here unchanged.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetImportCardHolderDataStatus(ByVal importCardHolderStatusDoc As XML_ImportDataCardHolderStatusDocument) As XML_ImportDataCardHolderStatusDocument

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetImportCardHolderDataStatus(ByVal importCardHolderStatusDoc As XML_ImportDataCardHolderStatusDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetImportCardHolderDataStatus(ByVal result As System.IAsyncResult) As XML_ImportDataCardHolderStatusDocument

        <OperationContract()> _
        Function QUARIRIAImportCardHolderData(ByVal importCardHolder As XML_ImportDataCardHolderDocument) As XML_ImportDataCardHolderStatusDocument

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAImportCardHolderData(ByVal importCardHolder As XML_ImportDataCardHolderDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAImportCardHolderData(ByVal result As System.IAsyncResult) As XML_ImportDataCardHolderStatusDocument

        ''' <summary>
        ''' From here to QUARIRIAGetCommandTypes, the lookups return arrays and take no arguments,
        ''' apart from QUARIRIAGetPersonalDataTitles with its XML_DataTitleRequest.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetAccessGroups() As XML_AccessGroup()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetAccessGroups(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetAccessGroups(ByVal result As System.IAsyncResult) As XML_AccessGroup()

        <OperationContract()> _
        Function QUARIRIAGetTimeCodes() As XML_TimeCode()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetTimeCodes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetTimeCodes(ByVal result As System.IAsyncResult) As XML_TimeCode()

        <OperationContract()> _
        Function QUARIRIAGetBadgeFormats() As XML_BadgeFormat()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetBadgeFormats(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetBadgeFormats(ByVal result As System.IAsyncResult) As XML_BadgeFormat()

        <OperationContract()> _
        Function QUARIRIAGetPersonalDataTitles(ByVal DataTitleRequest As XML_DataTitleRequest) As XML_DataTitle()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetPersonalDataTitles(ByVal DataTitleRequest As XML_DataTitleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetPersonalDataTitles(ByVal result As System.IAsyncResult) As XML_DataTitle()

        <OperationContract()> _
        Function QUARIRIAGetDeviceTypes() As XML_DeviceType()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetDeviceTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetDeviceTypes(ByVal result As System.IAsyncResult) As XML_DeviceType()

        ''' <summary>
        ''' Returns the same XML_DeviceType array type as QUARIRIAGetDeviceTypes, under a different
        ''' action.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetAdminTypes() As XML_DeviceType()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetAdminTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetAdminTypes(ByVal result As System.IAsyncResult) As XML_DeviceType()

        <OperationContract()> _
        Function QUARIRIAGetCompanies() As XML_Company()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetCompanies(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetCompanies(ByVal result As System.IAsyncResult) As XML_Company()

        <OperationContract()> _
        Function QUARIRIAGetCommandTypes() As XML_CommandType()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetCommandTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetCommandTypes(ByVal result As System.IAsyncResult) As XML_CommandType()

        ''' <summary>
        ''' Takes one XML_AlarmRequest and returns an XML_Alarm array, the element type that
        ''' QUARIRIAAddAlarms accepts.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetOutstandingAlarms(ByVal AlarmRequest As XML_AlarmRequest) As XML_Alarm()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetOutstandingAlarms(ByVal AlarmRequest As XML_AlarmRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetOutstandingAlarms(ByVal result As System.IAsyncResult) As XML_Alarm()

        <OperationContract()> _
        Function QUARIRIAGetCardHolderInformation(ByVal cardHolderRequest As XML_CardHolderRequest) As XML_CardHolder()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetCardHolderInformation(ByVal cardHolderRequest As XML_CardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetCardHolderInformation(ByVal result As System.IAsyncResult) As XML_CardHolder()

        ''' <summary>
        ''' Takes and returns arrays, so several alarm requests travel in one message.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest) As XML_AlarmStatus()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAClearOutstandingAlarm(ByVal result As System.IAsyncResult) As XML_AlarmStatus()

        ''' <summary>
        ''' Takes a single XML_DeviceRequest, while QUARIRIAGetDeviceAlarms, QUARIRIAGetDeviceStatus
        ''' and QUARIRIAGetDoorStatus take arrays of the same type.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetDevices(ByVal DeviceRequest As XML_DeviceRequest) As XML_Device()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetDevices(ByVal DeviceRequest As XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetDevices(ByVal result As System.IAsyncResult) As XML_Device()

        ''' <summary>
        ''' Its request type is XML_GetDeviceCommandRequest, separate from the
        ''' XML_SendDeviceCommandRequest array that QUARIRIASendDeviceCommand takes.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetCommands(ByVal DeviceCommandRequest As XML_GetDeviceCommandRequest) As XML_DeviceCommand()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetCommands(ByVal DeviceCommandRequest As XML_GetDeviceCommandRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetCommands(ByVal result As System.IAsyncResult) As XML_DeviceCommand()

        <OperationContract()> _
        Function QUARIRIAGetVersionInformation() As XML_Version()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetVersionInformation(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetVersionInformation(ByVal result As System.IAsyncResult) As XML_Version()

        ''' <summary>
        ''' XML_Alarm here is this generation's type. The older generation's XML_Alarm is a separate
        ''' class in another namespace and cannot be passed in its place.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIAAddAlarms(ByVal alarm() As XML_Alarm)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAAddAlarms(ByVal alarm() As XML_Alarm, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAAddAlarms(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' Same shape as QUARIRIAAddAlarms, but with XML_AlarmCommandLine items.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIAAddAlarmsWithCommandLine(ByVal alarm() As XML_AlarmCommandLine)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAAddAlarmsWithCommandLine(ByVal alarm() As XML_AlarmCommandLine, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIAAddAlarmsWithCommandLine(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' Takes the same XML_DeviceRequest array as the status operations, but returns
        ''' XML_DeviceAlarmDef items.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetDeviceAlarms(ByVal DeviceAlarmRequest() As XML_DeviceRequest) As XML_DeviceAlarmDef()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetDeviceAlarms(ByVal DeviceAlarmRequest() As XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetDeviceAlarms(ByVal result As System.IAsyncResult) As XML_DeviceAlarmDef()

        ''' <summary>
        ''' Sends the whole command array in one request; the reply carries no data.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIASendDeviceCommand(ByVal result As System.IAsyncResult)

        ''' <summary>
        ''' Shares its operation name and parameter name with the older client's call of the same
        ''' name.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetDeviceStatus(ByVal result As System.IAsyncResult) As XML_DeviceStatus()

        ''' <summary>
        ''' Same signature as QUARIRIAGetDeviceStatus, so only the operation name, and with it the
        ''' action and wrapper elements, tells the two apart.
        ''' </summary>
        <OperationContract()> _
        Function QUARIRIAGetDoorStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetDoorStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetDoorStatus(ByVal result As System.IAsyncResult) As XML_DeviceStatus()

        ''' <summary>
        ''' Takes an array of the same element type that QUARIRIAGetAlarmActivityCategory returns,
        ''' so a fetched array can be edited and sent back.
        ''' </summary>
        <OperationContract()> _
        Sub QUARIRIASetAlarmActivityCategory(ByVal AlarmActivityCategory() As XML_AlarmActivityCategory)

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIASetAlarmActivityCategory(ByVal AlarmActivityCategory() As XML_AlarmActivityCategory, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Sub EndQUARIRIASetAlarmActivityCategory(ByVal result As System.IAsyncResult)

        <OperationContract()> _
        Function QUARIRIAGetAlarmActivityCategory() As XML_AlarmActivityCategory()

        <OperationContract(AsyncPattern:=True)> _
        Function BeginQUARIRIAGetAlarmActivityCategory(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndQUARIRIAGetAlarmActivityCategory(ByVal result As System.IAsyncResult) As XML_AlarmActivityCategory()

    End Interface

End Namespace
