' Wraps operations of the ISMSXMLWebService contract as blocking calls, Begin/End pairs and
' event-based XxxAsync methods. Blocking and Begin/End members forward straight to MyBase.Channel,
' which ClientBase manages. An XxxAsync method packs its argument into an Object array and gives
' three delegates to ClientBase.InvokeAsync. OnBeginXxx unpacks index 0 and calls BeginXxx,
' OnEndXxx wraps EndXxx's typed array in a one-element Object array, and OnXxxCompleted raises
' XxxCompleted with operation-specific EventArgs. The delegate fields are created on the first
' XxxAsync call for each operation and reused afterwards.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Convenience overload that starts the personal-data-titles request with no user state, so
        ''' the Completed handler sees UserState as Nothing and cannot tell overlapping calls apart
        ''' by it.
        ''' </summary>
        Public Sub QUARIRIAGetPersonalDataTitlesAsync(ByVal DataTitleRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest)
            Me.QUARIRIAGetPersonalDataTitlesAsync(DataTitleRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based entry point: returns as soon as the call is started, and the result arrives
        ''' later through the QUARIRIAGetPersonalDataTitlesCompleted event rather than as a return
        ''' value.
        ''' </summary>
        Public Sub QUARIRIAGetPersonalDataTitlesAsync(ByVal DataTitleRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest, ByVal userState As Object)
            ' The three delegates are built once per client instance and reused, so repeated calls
            ' do not allocate new delegate objects; each check is independent, so a field already
            ' set is left as it is.
            If (Me.onBeginQUARIRIAGetPersonalDataTitlesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetPersonalDataTitlesDelegate = AddressOf Me.OnBeginQUARIRIAGetPersonalDataTitles
            End If
            If (Me.onEndQUARIRIAGetPersonalDataTitlesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetPersonalDataTitlesDelegate = AddressOf Me.OnEndQUARIRIAGetPersonalDataTitles
            End If
            If (Me.onQUARIRIAGetPersonalDataTitlesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetPersonalDataTitlesCompletedDelegate = AddressOf Me.OnQUARIRIAGetPersonalDataTitlesCompleted
            End If
            ' The request goes in at index 0, the slot the begin adapter reads; InvokeAsync hands
            ' this array to the begin delegate, then the end delegate's return value becomes
            ' Results in the args passed to the completed delegate.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetPersonalDataTitlesDelegate, New Object() {DataTitleRequest}, Me.onEndQUARIRIAGetPersonalDataTitlesDelegate, Me.onQUARIRIAGetPersonalDataTitlesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call: the thread waits for the service reply, and any communication or service
        ''' fault is thrown here to the caller instead of being reported through an event.
        ''' </summary>
        Public Function QUARIRIAGetDeviceTypes() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetDeviceTypes
            Return MyBase.Channel.QUARIRIAGetDeviceTypes
        End Function
        
        ''' <summary>
        ''' Advanced browsability hides this from IntelliSense under default editor settings; it
        ''' stays public because the contract interface requires it and the OnBegin adapter calls
        ''' it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetDeviceTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetDeviceTypes
            Return MyBase.Channel.BeginQUARIRIAGetDeviceTypes(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult returned by BeginQUARIRIAGetDeviceTypes; a fault that
        ''' occurred during the call is thrown from here when the result is collected.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetDeviceTypes(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetDeviceTypes
            Return MyBase.Channel.EndQUARIRIAGetDeviceTypes(result)
        End Function
        
        ''' <summary>
        ''' Adapter with the signature InvokeAsync expects; the operation takes no input, so
        ''' inValues is ignored, which is why the Async method can pass Nothing for it.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetDeviceTypes(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetDeviceTypes(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Adapter for InvokeAsync's end step; InvokeAsync wants the results as an Object array, so
        ''' the typed array is wrapped rather than returned directly.
        ''' </summary>
        Private Function OnEndQUARIRIAGetDeviceTypes(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() = Me.EndQUARIRIAGetDeviceTypes(result)
            ' The whole XML_DeviceType array becomes element 0; a reply with 5 device types yields
            ' an Object array of length 1 whose only element has length 5.
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetDeviceTypesCompleted(ByVal state As Object)
            ' QUARIRIAGetDeviceTypesCompletedEvent is the backing field VB generates for the event.
            ' With no subscriber, both the result and any error are dropped without notice.
            If (Not (Me.QUARIRIAGetDeviceTypesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' A failure in EndQUARIRIAGetDeviceTypes arrives here in e.Error instead of being
                ' thrown. Handlers should check Error and Cancelled before relying on the results.
                RaiseEvent QUARIRIAGetDeviceTypesCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetDeviceTypesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless overload; passes Nothing as the user state.
        ''' </summary>
        Public Sub QUARIRIAGetDeviceTypesAsync()
            Me.QUARIRIAGetDeviceTypesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the device-types request without blocking; the userState given here comes back
        ''' unchanged as UserState in the Completed event args, letting a handler match a reply to
        ''' its call.
        ''' </summary>
        Public Sub QUARIRIAGetDeviceTypesAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetDeviceTypesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetDeviceTypesDelegate = AddressOf Me.OnBeginQUARIRIAGetDeviceTypes
            End If
            If (Me.onEndQUARIRIAGetDeviceTypesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetDeviceTypesDelegate = AddressOf Me.OnEndQUARIRIAGetDeviceTypes
            End If
            If (Me.onQUARIRIAGetDeviceTypesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetDeviceTypesCompletedDelegate = AddressOf Me.OnQUARIRIAGetDeviceTypesCompleted
            End If
            ' Nothing is passed as inValues because OnBeginQUARIRIAGetDeviceTypes never reads it.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetDeviceTypesDelegate, Nothing, Me.onEndQUARIRIAGetDeviceTypesDelegate, Me.onQUARIRIAGetDeviceTypesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' The result uses the same XML_DeviceType element type as QUARIRIAGetDeviceTypes, so code
        ''' consuming either result shares that type.
        ''' </summary>
        Public Function QUARIRIAGetAdminTypes() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetAdminTypes
            ' Same forwarding pattern as the device-types call: the channel performs the request
            ' and any failure is thrown to the caller.
            Return MyBase.Channel.QUARIRIAGetAdminTypes
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetAdminTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetAdminTypes
            Return MyBase.Channel.BeginQUARIRIAGetAdminTypes(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetAdminTypes(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetAdminTypes
            Return MyBase.Channel.EndQUARIRIAGetAdminTypes(result)
        End Function
        
        ''' <summary>
        ''' inValues is unused here, matching the Nothing passed by QUARIRIAGetAdminTypesAsync.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetAdminTypes(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetAdminTypes(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the admin-type array as the single Results element for the completed step.
        ''' </summary>
        Private Function OnEndQUARIRIAGetAdminTypes(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceType() = Me.EndQUARIRIAGetAdminTypes(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs after OnEndQUARIRIAGetAdminTypes, with its return value in Results or the exception
        ''' it raised in Error.
        ''' </summary>
        Private Sub OnQUARIRIAGetAdminTypesCompleted(ByVal state As Object)
            ' Without a handler attached to QUARIRIAGetAdminTypesCompleted, the finished call is
            ' discarded here, including any error.
            If (Not (Me.QUARIRIAGetAdminTypesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetAdminTypesCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetAdminTypesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Sub QUARIRIAGetAdminTypesAsync()
            Me.QUARIRIAGetAdminTypesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazy delegate setup followed by InvokeAsync; calling this before anyone subscribes to
        ''' QUARIRIAGetAdminTypesCompleted leaves no way to receive the result.
        ''' </summary>
        Public Sub QUARIRIAGetAdminTypesAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetAdminTypesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetAdminTypesDelegate = AddressOf Me.OnBeginQUARIRIAGetAdminTypes
            End If
            If (Me.onEndQUARIRIAGetAdminTypesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetAdminTypesDelegate = AddressOf Me.OnEndQUARIRIAGetAdminTypes
            End If
            If (Me.onQUARIRIAGetAdminTypesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetAdminTypesCompletedDelegate = AddressOf Me.OnQUARIRIAGetAdminTypesCompleted
            End If
            ' No input values, so inValues is Nothing; userState travels through InvokeAsync to
            ' the completed args.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetAdminTypesDelegate, Nothing, Me.onEndQUARIRIAGetAdminTypesDelegate, Me.onQUARIRIAGetAdminTypesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking fetch of the company list through the channel; errors are thrown to the caller.
        ''' </summary>
        Public Function QUARIRIAGetCompanies() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Company() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetCompanies
            Return MyBase.Channel.QUARIRIAGetCompanies
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetCompanies(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetCompanies
            Return MyBase.Channel.BeginQUARIRIAGetCompanies(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetCompanies(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Company() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetCompanies
            Return MyBase.Channel.EndQUARIRIAGetCompanies(result)
        End Function
        
        ''' <summary>
        ''' The companies operation has no parameters, so only callback and asyncState are
        ''' forwarded.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetCompanies(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetCompanies(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndQUARIRIAGetCompanies may throw; InvokeAsync catches that and reports it through Error
        ''' in the completed step instead of letting it escape.
        ''' </summary>
        Private Function OnEndQUARIRIAGetCompanies(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_Company() = Me.EndQUARIRIAGetCompanies(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Casts state back to the args type InvokeAsync produced and copies Results, Error,
        ''' Cancelled and UserState into the companies-specific event args.
        ''' </summary>
        Private Sub OnQUARIRIAGetCompaniesCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetCompaniesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetCompaniesCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetCompaniesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Sub QUARIRIAGetCompaniesAsync()
            Me.QUARIRIAGetCompaniesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Same three-step lazy setup as the other Async methods, then an InvokeAsync with no input
        ''' values.
        ''' </summary>
        Public Sub QUARIRIAGetCompaniesAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetCompaniesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetCompaniesDelegate = AddressOf Me.OnBeginQUARIRIAGetCompanies
            End If
            If (Me.onEndQUARIRIAGetCompaniesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetCompaniesDelegate = AddressOf Me.OnEndQUARIRIAGetCompanies
            End If
            If (Me.onQUARIRIAGetCompaniesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetCompaniesCompletedDelegate = AddressOf Me.OnQUARIRIAGetCompaniesCompleted
            End If
            ' The completed delegate receives the args InvokeAsync builds after
            ' OnEndQUARIRIAGetCompanies returns or throws.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetCompaniesDelegate, Nothing, Me.onEndQUARIRIAGetCompaniesDelegate, Me.onQUARIRIAGetCompaniesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call; for a non-blocking call use QUARIRIAGetCommandTypesAsync and its Completed
        ''' event.
        ''' </summary>
        Public Function QUARIRIAGetCommandTypes() As SMS_Xml_Proxy.SMSXmlWebService8.XML_CommandType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetCommandTypes
            ' Forwards to the channel and returns its XML_CommandType array directly.
            Return MyBase.Channel.QUARIRIAGetCommandTypes
        End Function
        
        ''' <summary>
        ''' Starts the command-types request on the channel; callback runs when the reply is ready
        ''' and asyncState is exposed on the returned IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetCommandTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetCommandTypes
            Return MyBase.Channel.BeginQUARIRIAGetCommandTypes(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginQUARIRIAGetCommandTypes; passing an IAsyncResult from a different Begin
        ''' call is not valid.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetCommandTypes(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CommandType() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetCommandTypes
            Return MyBase.Channel.EndQUARIRIAGetCommandTypes(result)
        End Function
        
        ''' <summary>
        ''' inValues is ignored because the command-types operation takes no input.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetCommandTypes(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetCommandTypes(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Packs the typed result as element 0 so the completed event args can hand it back to the
        ''' subscriber.
        ''' </summary>
        Private Function OnEndQUARIRIAGetCommandTypes(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_CommandType() = Me.EndQUARIRIAGetCommandTypes(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' A handler must be attached to QUARIRIAGetCommandTypesCompleted before the call finishes,
        ''' or this step does nothing.
        ''' </summary>
        Private Sub OnQUARIRIAGetCommandTypesCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetCommandTypesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetCommandTypesCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetCommandTypesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Sub QUARIRIAGetCommandTypesAsync()
            Me.QUARIRIAGetCommandTypesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call starts an independent request; the delegate fields are shared, but per-call
        ''' data travels only in the InvokeAsync arguments and userState.
        ''' </summary>
        Public Sub QUARIRIAGetCommandTypesAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetCommandTypesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetCommandTypesDelegate = AddressOf Me.OnBeginQUARIRIAGetCommandTypes
            End If
            If (Me.onEndQUARIRIAGetCommandTypesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetCommandTypesDelegate = AddressOf Me.OnEndQUARIRIAGetCommandTypes
            End If
            If (Me.onQUARIRIAGetCommandTypesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetCommandTypesCompletedDelegate = AddressOf Me.OnQUARIRIAGetCommandTypesCompleted
            End If
            ' Nothing for inValues, consistent with OnBeginQUARIRIAGetCommandTypes not reading it.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetCommandTypesDelegate, Nothing, Me.onEndQUARIRIAGetCommandTypesDelegate, Me.onQUARIRIAGetCommandTypesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking alarm query; the AlarmRequest is forwarded as-is, with no checks here on its
        ''' contents or on Nothing.
        ''' </summary>
        Public Function QUARIRIAGetOutstandingAlarms(ByVal AlarmRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetOutstandingAlarms
            Return MyBase.Channel.QUARIRIAGetOutstandingAlarms(AlarmRequest)
        End Function
        
        ''' <summary>
        ''' Carries the request plus callback and asyncState to the channel's begin method in the
        ''' contract's parameter order.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetOutstandingAlarms(ByVal AlarmRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetOutstandingAlarms
            Return MyBase.Channel.BeginQUARIRIAGetOutstandingAlarms(AlarmRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the XML_Alarm array for a call started with BeginQUARIRIAGetOutstandingAlarms.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetOutstandingAlarms(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetOutstandingAlarms
            Return MyBase.Channel.EndQUARIRIAGetOutstandingAlarms(result)
        End Function
        
        ''' <summary>
        ''' Unpacks the single input value placed by QUARIRIAGetOutstandingAlarmsAsync and starts
        ''' the channel call.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetOutstandingAlarms(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' CType on an element that is Nothing yields Nothing, so a Nothing request is passed
            ' through to the begin call unchanged.
            Dim AlarmRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest)
            Return Me.BeginQUARIRIAGetOutstandingAlarms(AlarmRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the alarm array as the one Results entry.
        ''' </summary>
        Private Function OnEndQUARIRIAGetOutstandingAlarms(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm() = Me.EndQUARIRIAGetOutstandingAlarms(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Reached on the InvokeAsync completion path; reports success, error and cancellation
        ''' alike through the same event.
        ''' </summary>
        Private Sub OnQUARIRIAGetOutstandingAlarmsCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetOutstandingAlarmsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetOutstandingAlarmsCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetOutstandingAlarmsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts the alarm query with no user state.
        ''' </summary>
        Public Sub QUARIRIAGetOutstandingAlarmsAsync(ByVal AlarmRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest)
            Me.QUARIRIAGetOutstandingAlarmsAsync(AlarmRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking alarm query; the alarms arrive in QUARIRIAGetOutstandingAlarmsCompleted,
        ''' with userState echoed back in the args.
        ''' </summary>
        Public Sub QUARIRIAGetOutstandingAlarmsAsync(ByVal AlarmRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetOutstandingAlarmsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetOutstandingAlarmsDelegate = AddressOf Me.OnBeginQUARIRIAGetOutstandingAlarms
            End If
            If (Me.onEndQUARIRIAGetOutstandingAlarmsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetOutstandingAlarmsDelegate = AddressOf Me.OnEndQUARIRIAGetOutstandingAlarms
            End If
            If (Me.onQUARIRIAGetOutstandingAlarmsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetOutstandingAlarmsCompletedDelegate = AddressOf Me.OnQUARIRIAGetOutstandingAlarmsCompleted
            End If
            ' The request sits at position 0 here to match the read in
            ' OnBeginQUARIRIAGetOutstandingAlarms.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetOutstandingAlarmsDelegate, New Object() {AlarmRequest}, Me.onEndQUARIRIAGetOutstandingAlarmsDelegate, Me.onQUARIRIAGetOutstandingAlarmsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking card-holder lookup forwarded to the channel; returns an XML_CardHolder array.
        ''' </summary>
        Public Function QUARIRIAGetCardHolderInformation(ByVal cardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolder() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetCardHolderInformation
            Return MyBase.Channel.QUARIRIAGetCardHolderInformation(cardHolderRequest)
        End Function
        
        ''' <summary>
        ''' Begin half of the card-holder lookup; takes the request first, then callback and
        ''' asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetCardHolderInformation(ByVal cardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetCardHolderInformation
            Return MyBase.Channel.BeginQUARIRIAGetCardHolderInformation(cardHolderRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetCardHolderInformation(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolder() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetCardHolderInformation
            Return MyBase.Channel.EndQUARIRIAGetCardHolderInformation(result)
        End Function
        
        ''' <summary>
        ''' Rebuilds the typed argument from the Object array that InvokeAsync passes back in.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetCardHolderInformation(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 only; a wrong type in that slot raises InvalidCastException, which
            ' escapes the begin step rather than going to the completed event.
            Dim cardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest)
            Return Me.BeginQUARIRIAGetCardHolderInformation(cardHolderRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Calls the End method so that any fault of the lookup surfaces here, and wraps the array
        ''' for Results.
        ''' </summary>
        Private Function OnEndQUARIRIAGetCardHolderInformation(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolder() = Me.EndQUARIRIAGetCardHolderInformation(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Turns the generic completion args into
        ''' QUARIRIAGetCardHolderInformationCompletedEventArgs and raises the event if a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnQUARIRIAGetCardHolderInformationCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetCardHolderInformationCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetCardHolderInformationCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetCardHolderInformationCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts the card-holder lookup with Nothing as user state.
        ''' </summary>
        Public Sub QUARIRIAGetCardHolderInformationAsync(ByVal cardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest)
            Me.QUARIRIAGetCardHolderInformationAsync(cardHolderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sets up the three delegates on first use, then hands the request to InvokeAsync.
        ''' </summary>
        Public Sub QUARIRIAGetCardHolderInformationAsync(ByVal cardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardHolderRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetCardHolderInformationDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetCardHolderInformationDelegate = AddressOf Me.OnBeginQUARIRIAGetCardHolderInformation
            End If
            If (Me.onEndQUARIRIAGetCardHolderInformationDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetCardHolderInformationDelegate = AddressOf Me.OnEndQUARIRIAGetCardHolderInformation
            End If
            If (Me.onQUARIRIAGetCardHolderInformationCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetCardHolderInformationCompletedDelegate = AddressOf Me.OnQUARIRIAGetCardHolderInformationCompleted
            End If
            ' The request is placed at index 0 for OnBeginQUARIRIAGetCardHolderInformation.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetCardHolderInformationDelegate, New Object() {cardHolderRequest}, Me.onEndQUARIRIAGetCardHolderInformationDelegate, Me.onQUARIRIAGetCardHolderInformationCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends a whole array of clear requests in one blocking call and returns one
        ''' XML_AlarmStatus array for the batch.
        ''' </summary>
        Public Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAClearOutstandingAlarm
            Return MyBase.Channel.QUARIRIAClearOutstandingAlarm(AlarmClearRequest)
        End Function
        
        ''' <summary>
        ''' The request array is passed through as one argument, not spread into separate arguments.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAClearOutstandingAlarm
            Return MyBase.Channel.BeginQUARIRIAClearOutstandingAlarm(AlarmClearRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAClearOutstandingAlarm(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAClearOutstandingAlarm
            Return MyBase.Channel.EndQUARIRIAClearOutstandingAlarm(result)
        End Function
        
        ''' <summary>
        ''' Recovers the request array from the input values placed by
        ''' QUARIRIAClearOutstandingAlarmAsync.
        ''' </summary>
        Private Function OnBeginQUARIRIAClearOutstandingAlarm(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues(0) holds the array itself: for three clear requests, inValues has length 1
            ' and inValues(0) has length 3, so the cast is to the array type
            ' XML_AlarmClearRequest().
            Dim AlarmClearRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest())
            Return Me.BeginQUARIRIAClearOutstandingAlarm(AlarmClearRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the status array as the only element of Results.
        ''' </summary>
        Private Function OnEndQUARIRIAClearOutstandingAlarm(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmStatus() = Me.EndQUARIRIAClearOutstandingAlarm(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises QUARIRIAClearOutstandingAlarmCompleted only when a handler is attached; otherwise
        ''' the statuses and any error are dropped.
        ''' </summary>
        Private Sub OnQUARIRIAClearOutstandingAlarmCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAClearOutstandingAlarmCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAClearOutstandingAlarmCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAClearOutstandingAlarmCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts the batch clear with no user state.
        ''' </summary>
        Public Sub QUARIRIAClearOutstandingAlarmAsync(ByVal AlarmClearRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest)
            Me.QUARIRIAClearOutstandingAlarmAsync(AlarmClearRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of the batch clear; the statuses come back in the Completed event.
        ''' </summary>
        Public Sub QUARIRIAClearOutstandingAlarmAsync(ByVal AlarmClearRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmClearRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAClearOutstandingAlarmDelegate Is Nothing) Then
                Me.onBeginQUARIRIAClearOutstandingAlarmDelegate = AddressOf Me.OnBeginQUARIRIAClearOutstandingAlarm
            End If
            If (Me.onEndQUARIRIAClearOutstandingAlarmDelegate Is Nothing) Then
                Me.onEndQUARIRIAClearOutstandingAlarmDelegate = AddressOf Me.OnEndQUARIRIAClearOutstandingAlarm
            End If
            If (Me.onQUARIRIAClearOutstandingAlarmCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAClearOutstandingAlarmCompletedDelegate = AddressOf Me.OnQUARIRIAClearOutstandingAlarmCompleted
            End If
            ' The array is wrapped in a new one-element Object array, so it stays a single input
            ' value and OnBeginQUARIRIAClearOutstandingAlarm can read it back whole from index 0.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAClearOutstandingAlarmDelegate, New Object() {AlarmClearRequest}, Me.onEndQUARIRIAClearOutstandingAlarmDelegate, Me.onQUARIRIAClearOutstandingAlarmCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking device query; forwards DeviceRequest to the channel and returns the XML_Device
        ''' array.
        ''' </summary>
        Public Function QUARIRIAGetDevices(ByVal DeviceRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Device() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetDevices
            Return MyBase.Channel.QUARIRIAGetDevices(DeviceRequest)
        End Function
        
        ''' <summary>
        ''' Begin half of the device query; the channel calls callback when the reply is ready.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetDevices(ByVal DeviceRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetDevices
            Return MyBase.Channel.BeginQUARIRIAGetDevices(DeviceRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the devices for an IAsyncResult from BeginQUARIRIAGetDevices, throwing any fault
        ''' of that call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetDevices(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Device() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetDevices
            Return MyBase.Channel.EndQUARIRIAGetDevices(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetDevices(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues(0) must be an XML_DeviceRequest, as placed by QUARIRIAGetDevicesAsync;
            ' anything else raises InvalidCastException.
            Dim DeviceRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest)
            Return Me.BeginQUARIRIAGetDevices(DeviceRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the device array as element 0 of the results.
        ''' </summary>
        Private Function OnEndQUARIRIAGetDevices(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_Device() = Me.EndQUARIRIAGetDevices(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises QUARIRIAGetDevicesCompleted with the results, error, cancellation flag and user
        ''' state from InvokeAsync. For example, QUARIRIAGetDevicesAsync(req, "tag") reaches here
        ''' with UserState "tag".
        ''' </summary>
        Private Sub OnQUARIRIAGetDevicesCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetDevicesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetDevicesCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetDevicesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts the device query with Nothing as user state.
        ''' </summary>
        Public Sub QUARIRIAGetDevicesAsync(ByVal DeviceRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest)
            Me.QUARIRIAGetDevicesAsync(DeviceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based device query; returns immediately and reports the outcome through
        ''' QUARIRIAGetDevicesCompleted.
        ''' </summary>
        Public Sub QUARIRIAGetDevicesAsync(ByVal DeviceRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetDevicesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetDevicesDelegate = AddressOf Me.OnBeginQUARIRIAGetDevices
            End If
            If (Me.onEndQUARIRIAGetDevicesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetDevicesDelegate = AddressOf Me.OnEndQUARIRIAGetDevices
            End If
            If (Me.onQUARIRIAGetDevicesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetDevicesCompletedDelegate = AddressOf Me.OnQUARIRIAGetDevicesCompleted
            End If
            ' The request is placed at index 0 to match OnBeginQUARIRIAGetDevices.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetDevicesDelegate, New Object() {DeviceRequest}, Me.onEndQUARIRIAGetDevicesDelegate, Me.onQUARIRIAGetDevicesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking command query for the given XML_GetDeviceCommandRequest; returns an
        ''' XML_DeviceCommand array.
        ''' </summary>
        Public Function QUARIRIAGetCommands(ByVal DeviceCommandRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceCommand() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetCommands
            Return MyBase.Channel.QUARIRIAGetCommands(DeviceCommandRequest)
        End Function
        
        ''' <summary>
        ''' Begin half of the command query, forwarding the request, callback and asyncState to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetCommands(ByVal DeviceCommandRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetCommands
            Return MyBase.Channel.BeginQUARIRIAGetCommands(DeviceCommandRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the XML_DeviceCommand array for a call started with BeginQUARIRIAGetCommands.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetCommands(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceCommand() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetCommands
            Return MyBase.Channel.EndQUARIRIAGetCommands(result)
        End Function
        
        ''' <summary>
        ''' Unpacks the request from index 0 and starts the channel call; the Async side must put
        ''' the request in that slot.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetCommands(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' A value other than an XML_GetDeviceCommandRequest at index 0 raises
            ' InvalidCastException here.
            Dim DeviceCommandRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest)
            Return Me.BeginQUARIRIAGetCommands(DeviceCommandRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the command array as the single Results element.
        ''' </summary>
        Private Function OnEndQUARIRIAGetCommands(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceCommand() = Me.EndQUARIRIAGetCommands(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Converts the generic completion args to QUARIRIAGetCommandsCompletedEventArgs; with no
        ''' handler attached to QUARIRIAGetCommandsCompleted, nothing is raised.
        ''' </summary>
        Private Sub OnQUARIRIAGetCommandsCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetCommandsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetCommandsCompleted(Me, New SMS_Xml_Proxy.SMSXmlWebService8.QUARIRIAGetCommandsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overloads marks this as one of a family of QUARIRIAGetCommandsAsync signatures; it
        ''' forwards to the overload that takes a user state and passes Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetCommandsAsync(ByVal DeviceCommandRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest)
            Me.QUARIRIAGetCommandsAsync(DeviceCommandRequest, Nothing)
        End Sub
        
    End Class
    
End Namespace
