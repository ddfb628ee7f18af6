' Gives callers a typed channel to the SMS XML web service through WCF. The class derives from
' ClientBase, which owns the channel, its binding and its endpoint, and it implements
' ISMSXMLWebService on top of that channel. Fields come in triples, one triple per asynchronous
' call, holding the delegates that ClientBase.InvokeAsync needs to start the call, finish it and
' report the result. The constructors only choose how the endpoint is resolved, either from
' configuration or from objects built in code, and the public events carry asynchronous results to
' subscribers. A caller picks a constructor, attaches any Completed handler, and then starts the
' call.
Option Strict On
Option Explicit On


Namespace SMSXmlWebService8
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Holds the starter for the asynchronous QUARIRIAGetActivity call. A
        ''' BeginOperationDelegate takes the call's argument array plus an AsyncCallback and a state
        ''' object, and returns the IAsyncResult that ClientBase.InvokeAsync later hands to the
        ''' matching end delegate.
        ''' </summary>
        Private onBeginQUARIRIAGetActivityDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finishes the QUARIRIAGetActivity call: an EndOperationDelegate receives the IAsyncResult
        ''' from the begin delegate and returns the results as an Object array. It must pair with
        ''' the begin delegate of the same operation, since ending a WCF call with another
        ''' operation's IAsyncResult fails at run time.
        ''' </summary>
        Private onEndQUARIRIAGetActivityDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Runs when QUARIRIAGetActivity completes. ClientBase posts it through the
        ''' SynchronizationContext captured when the call started, so in a Windows Forms or WPF app
        ''' the completion is handled on the UI thread and handlers may touch controls directly.
        ''' Without such a context, as in a console app, it runs on a thread-pool thread.
        ''' </summary>
        Private onQUARIRIAGetActivityCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Has the same triple shape, for QUARIRIAGetLastReaderUsedForCardHolder. The singular and
        ''' plural reader operations below are separate calls with their own delegates and events,
        ''' so a handler on one never sees results of the other.
        ''' </summary>
        Private onBeginQUARIRIAGetLastReaderUsedForCardHolderDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetLastReaderUsedForCardHolderDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetLastReaderUsedForCardHolderCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetLastReadersUsedForCardHolderDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetLastReadersUsedForCardHolderDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetLastReadersUsedForCardHolderCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetLastCardTransactionsForAReaderDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetLastCardTransactionsForAReaderDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetLastCardTransactionsForAReaderCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetLastCardTransactionsForAReaderGroupCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for the QUARIRIASendPCDoorControlAccessCommand call. As with every triple
        ''' in this class, the three fields share one name stem, so renaming an operation means
        ''' renaming all three together to keep begin, end and completed matched.
        ''' </summary>
        Private onBeginQUARIRIASendPCDoorControlAccessCommandDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIASendPCDoorControlAccessCommandDelegate As EndOperationDelegate
        
        Private onQUARIRIASendPCDoorControlAccessCommandCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAAddExtendedAlarmsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAAddExtendedAlarmsDelegate As EndOperationDelegate
        
        Private onQUARIRIAAddExtendedAlarmsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAEditReaderGroupDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAEditReaderGroupDelegate As EndOperationDelegate
        
        Private onQUARIRIAEditReaderGroupCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAEditFloorGroupDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAEditFloorGroupDelegate As EndOperationDelegate
        
        Private onQUARIRIAEditFloorGroupCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAEditAccessCodeDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAEditAccessCodeDelegate As EndOperationDelegate
        
        Private onQUARIRIAEditAccessCodeCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIARenameDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIARenameDelegate As EndOperationDelegate
        
        Private onQUARIRIARenameCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIASetCardHoldersAntipassbackZoneDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIASetCardHoldersAntipassbackZoneDelegate As EndOperationDelegate
        
        Private onQUARIRIASetCardHoldersAntipassbackZoneCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetCurrentAntiPassbackZoneDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetCurrentAntiPassbackZoneDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetCurrentAntiPassbackZoneCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIASetCardHoldersAntipassbackToNeutralDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIASetCardHoldersAntipassbackToNeutralDelegate As EndOperationDelegate
        
        Private onQUARIRIASetCardHoldersAntipassbackToNeutralCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetData follows the same triple pattern as the QUARIRIA calls despite its different name
        ''' stem; nothing in its field types sets it apart from them.
        ''' </summary>
        Private onBeginGetDataDelegate As BeginOperationDelegate
        
        Private onEndGetDataDelegate As EndOperationDelegate
        
        Private onGetDataCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIALoginDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIALoginDelegate As EndOperationDelegate
        
        Private onQUARIRIALoginCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetSystemParametersDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetSystemParametersDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetSystemParametersCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetImportRecordRequestsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetImportRecordRequestsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetImportRecordRequestsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetImportCardHolderDataStatusDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetImportCardHolderDataStatusDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetImportCardHolderDataStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for QUARIRIAImportCardHolderData. The argument array given to InvokeAsync
        ''' reaches this delegate as a plain Object array, so element order must match the order in
        ''' which the delegate reads them, and a mismatch shows up only at run time.
        ''' </summary>
        Private onBeginQUARIRIAImportCardHolderDataDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAImportCardHolderDataDelegate As EndOperationDelegate
        
        Private onQUARIRIAImportCardHolderDataCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetAccessGroupsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetAccessGroupsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetAccessGroupsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetTimeCodesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetTimeCodesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetTimeCodesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetBadgeFormatsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetBadgeFormatsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetBadgeFormatsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetPersonalDataTitlesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetPersonalDataTitlesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetPersonalDataTitlesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetDeviceTypesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetDeviceTypesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetDeviceTypesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetAdminTypesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetAdminTypesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetAdminTypesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetCompaniesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetCompaniesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetCompaniesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetCommandTypesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetCommandTypesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetCommandTypesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetOutstandingAlarmsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetOutstandingAlarmsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetOutstandingAlarmsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetCardHolderInformationDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetCardHolderInformationDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetCardHolderInformationCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAClearOutstandingAlarmDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAClearOutstandingAlarmDelegate As EndOperationDelegate
        
        Private onQUARIRIAClearOutstandingAlarmCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetDevicesDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetDevicesDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetDevicesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetCommandsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetCommandsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetCommandsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetVersionInformationDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetVersionInformationDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetVersionInformationCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAAddAlarmsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAAddAlarmsDelegate As EndOperationDelegate
        
        Private onQUARIRIAAddAlarmsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAAddAlarmsWithCommandLineDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAAddAlarmsWithCommandLineDelegate As EndOperationDelegate
        
        Private onQUARIRIAAddAlarmsWithCommandLineCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetDeviceAlarmsDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetDeviceAlarmsDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetDeviceAlarmsCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIASendDeviceCommandDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIASendDeviceCommandDelegate As EndOperationDelegate
        
        Private onQUARIRIASendDeviceCommandCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetDeviceStatusDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetDeviceStatusDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetDeviceStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIAGetDoorStatusDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetDoorStatusDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetDoorStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginQUARIRIASetAlarmActivityCategoryDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIASetAlarmActivityCategoryDelegate As EndOperationDelegate
        
        Private onQUARIRIASetAlarmActivityCategoryCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Last triple in the class, for QUARIRIAGetAlarmActivityCategory. It sits beside the
        ''' QUARIRIASetAlarmActivityCategory triple, yet the two are independent asynchronous calls,
        ''' and starting both gives no ordering guarantee between their completions.
        ''' </summary>
        Private onBeginQUARIRIAGetAlarmActivityCategoryDelegate As BeginOperationDelegate
        
        Private onEndQUARIRIAGetAlarmActivityCategoryDelegate As EndOperationDelegate
        
        Private onQUARIRIAGetAlarmActivityCategoryCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Uses the one endpoint configured for ISMSXMLWebService in the application configuration
        ''' file. ClientBase throws InvalidOperationException when the file defines no endpoint for
        ''' the contract or more than one, and in that case a named constructor must be used
        ''' instead.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the endpoint element whose name attribute equals endpointConfigurationName,
        ''' taking both binding and address from configuration; an unknown name makes ClientBase
        ''' throw.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding and behaviors but replaces its address with
        ''' remoteAddress, which is parsed as a URI, so a malformed string fails here rather than at
        ''' the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Makes the same address override as the string form, but the EndpointAddress may also
        ''' carry an identity and address headers that a bare string cannot express.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes both binding and address from code, so this form works even when the configuration
        ''' file has no entry for the contract.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Raised when an asynchronous QUARIRIAGetActivity call finishes. Handlers should be
        ''' attached before the call starts, because RaiseEvent with no subscribers has no effect.
        ''' </summary>
        Public Event QUARIRIAGetActivityCompleted As System.EventHandler(Of QUARIRIAGetActivityCompletedEventArgs)
        
        ''' <summary>
        ''' Carries the outcome of QUARIRIAGetLastReaderUsedForCardHolder in its own event-args
        ''' type. A handler attached here sees only that operation, so concurrent calls of different
        ''' operations never mix their results.
        ''' </summary>
        Public Event QUARIRIAGetLastReaderUsedForCardHolderCompleted As System.EventHandler(Of QUARIRIAGetLastReaderUsedForCardHolderCompletedEventArgs)
        
        ''' <summary>
        ''' Counterpart event for the plural QUARIRIAGetLastReadersUsedForCardHolder call. If this
        ''' operation is started twice before either call finishes, both completions arrive on this
        ''' one event, so handlers need a per-call marker, such as the user state passed when each
        ''' call started, to tell them apart.
        ''' </summary>
        Public Event QUARIRIAGetLastReadersUsedForCardHolderCompleted As System.EventHandler(Of QUARIRIAGetLastReadersUsedForCardHolderCompletedEventArgs)
        
    End Class
    
End Namespace
