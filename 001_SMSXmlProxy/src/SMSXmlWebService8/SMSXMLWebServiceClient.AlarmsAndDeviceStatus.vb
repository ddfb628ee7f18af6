' Exposes the SMS XML web service operations to client code through a WCF ClientBase proxy. Each
' operation comes in three forms: a blocking call, a Begin/End pair, and an event-based ...Async
' method. The blocking and Begin/End forms forward straight to MyBase.Channel. The ...Async form
' hands three private handlers to MyBase.InvokeAsync: OnBegin... unpacks the arguments from an
' Object array and calls Begin...; OnEnd... calls End... and packs any return value into an Object
' array; On...Completed turns the base class's InvokeAsyncCompletedEventArgs into the operation's
' public completed event. Each operation keeps its three handler delegates in fields that are
' filled on first use, and the argument order packed in ...Async must match the order OnBegin...
' unpacks.
Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Starts the get-commands call without blocking and returns at once. Unlike most
        ''' operations in this class, it takes a single XML_GetDeviceCommandRequest rather than an
        ''' array. The outcome arrives later through the handler stored in
        ''' onQUARIRIAGetCommandsCompletedDelegate.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetCommandsAsync(ByVal DeviceCommandRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_GetDeviceCommandRequest, ByVal userState As Object)
            ' Each of the three delegates is created on the first call and kept in its field, so
            ' later calls reuse the same instances. Every check assigns the same method, so
            ' assigning a field twice would only store an equivalent delegate.
            If (Me.onBeginQUARIRIAGetCommandsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetCommandsDelegate = AddressOf Me.OnBeginQUARIRIAGetCommands
            End If
            ' The end handler turns the IAsyncResult back into the Object array of results that
            ' the base class carries to the completed handler.
            If (Me.onEndQUARIRIAGetCommandsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetCommandsDelegate = AddressOf Me.OnEndQUARIRIAGetCommands
            End If
            ' The completed handler runs last, after the end handler, and it is the only step that
            ' reaches subscribers.
            If (Me.onQUARIRIAGetCommandsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetCommandsCompletedDelegate = AddressOf Me.OnQUARIRIAGetCommandsCompleted
            End If
            ' The request is wrapped in a one-element array so the base class can pass it to the
            ' begin delegate as inValues. OnBeginQUARIRIAGetCommands must read it back from index 0 as
            ' the same type.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetCommandsDelegate, New Object() {DeviceCommandRequest}, Me.onEndQUARIRIAGetCommandsDelegate, Me.onQUARIRIAGetCommandsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form: the calling thread waits until the service replies. A fault or
        ''' communication failure is thrown here as an exception, whereas the ...Async form reports
        ''' the same failure through e.Error.
        ''' </summary>
        Public Function QUARIRIAGetVersionInformation() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Version() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetVersionInformation
            ' Channel is the proxy's inner channel. VB lets a parameterless call omit its
            ' parentheses, so this invokes the operation rather than reading a property.
            Return MyBase.Channel.QUARIRIAGetVersionInformation
        End Function
        
        ''' <summary>
        ''' Hidden from IntelliSense by default. Each call must be paired with exactly one
        ''' EndQUARIRIAGetVersionInformation on the returned IAsyncResult. asyncState comes back as
        ''' IAsyncResult.AsyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetVersionInformation(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetVersionInformation
            ' Returns as soon as the request is under way. The callback, when given, runs once the
            ' reply or a failure is ready, on a thread the channel chooses, which need not be the
            ' caller's.
            Return MyBase.Channel.BeginQUARIRIAGetVersionInformation(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult from BeginQUARIRIAGetVersionInformation. If the call has not
        ''' finished yet, this waits for it, and an error from the operation is thrown here rather
        ''' than from Begin.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetVersionInformation(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Version() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetVersionInformation
            Return MyBase.Channel.EndQUARIRIAGetVersionInformation(result)
        End Function
        
        ''' <summary>
        ''' Matches the begin-delegate shape that InvokeAsync expects: inValues, callback and
        ''' asyncState. The operation has no parameters, so inValues is ignored.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetVersionInformation(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetVersionInformation(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The base class calls this with the IAsyncResult that
        ''' OnBeginQUARIRIAGetVersionInformation returned, once the reply is ready. It always runs
        ''' before OnQUARIRIAGetVersionInformationCompleted.
        ''' </summary>
        Private Function OnEndQUARIRIAGetVersionInformation(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_Version() = Me.EndQUARIRIAGetVersionInformation(result)
            ' Puts the single return value at index 0 of the results array. The base class passes
            ' this array on as e.Results, which OnQUARIRIAGetVersionInformationCompleted hands
            ' unchanged to QUARIRIAGetVersionInformationCompletedEventArgs.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' The base class posts this through the AsyncOperation it created for userState. It
        ''' therefore runs on the synchronization context that was current when
        ''' QUARIRIAGetVersionInformationAsync was called, such as a UI thread.
        ''' </summary>
        Private Sub OnQUARIRIAGetVersionInformationCompleted(ByVal state As Object)
            ' With no handler attached, the outcome is dropped, including any error from the end
            ' call. A caller that starts QUARIRIAGetVersionInformationAsync without subscribing never
            ' learns that the call failed.
            If (Not (Me.QUARIRIAGetVersionInformationCompletedEvent) Is Nothing) Then
                ' state is the InvokeAsyncCompletedEventArgs built by the base class. The cast
                ' holds because this method is registered only as the completion callback passed
                ' to InvokeAsync.
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The four values go through in the order Results, Error, Cancelled, UserState.
                ' When the end call failed, e.Error holds the exception and e.Results carries no
                ' version array.
                RaiseEvent QUARIRIAGetVersionInformationCompleted(Me, New QUARIRIAGetVersionInformationCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Without a state object, a handler
        ''' cannot tell apart the completions of two overlapping calls.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetVersionInformationAsync()
            Me.QUARIRIAGetVersionInformationAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged as e.UserState. A caller can tag each call, for example
        ''' with a request counter, and match completions to calls.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetVersionInformationAsync(ByVal userState As Object)
            ' Same lazy caching as the other ...Async methods. These three fields belong to this
            ' operation only.
            If (Me.onBeginQUARIRIAGetVersionInformationDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetVersionInformationDelegate = AddressOf Me.OnBeginQUARIRIAGetVersionInformation
            End If
            If (Me.onEndQUARIRIAGetVersionInformationDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetVersionInformationDelegate = AddressOf Me.OnEndQUARIRIAGetVersionInformation
            End If
            If (Me.onQUARIRIAGetVersionInformationCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetVersionInformationCompletedDelegate = AddressOf Me.OnQUARIRIAGetVersionInformationCompleted
            End If
            ' Passes Nothing as inValues because the operation takes no arguments.
            ' OnBeginQUARIRIAGetVersionInformation never reads inValues, so if the operation gains a
            ' parameter, this call and that method must change together.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetVersionInformationDelegate, Nothing, Me.onEndQUARIRIAGetVersionInformationDelegate, Me.onQUARIRIAGetVersionInformationCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form with no return value: success is known only because no exception was
        ''' thrown. A fault from the service surfaces here as an exception.
        ''' </summary>
        Public Sub QUARIRIAAddAlarms(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAAddAlarms
            ' The array is passed on unchanged, with no check here for Nothing or for an empty
            ' array.
            MyBase.Channel.QUARIRIAAddAlarms(alarm)
        End Sub
        
        ''' <summary>
        ''' Begin form for adding alarms. The returned IAsyncResult is later handed to
        ''' EndQUARIRIAAddAlarms.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAAddAlarms(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAAddAlarms
            Return MyBase.Channel.BeginQUARIRIAAddAlarms(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Has no return value, but the call is still needed: it completes the exchange and throws
        ''' any fault the service returned.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAAddAlarms(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAAddAlarms
            MyBase.Channel.EndQUARIRIAAddAlarms(result)
        End Sub
        
        ''' <summary>
        ''' Adapts InvokeAsync's general begin-delegate shape to the typed BeginQUARIRIAAddAlarms
        ''' call.
        ''' </summary>
        Private Function OnBeginQUARIRIAAddAlarms(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues(0) holds the alarm array that QUARIRIAAddAlarmsAsync packed as New Object()
            ' {alarm}. The index and type here must match that packing. If they don't, the cast
            ' throws InvalidCastException inside the asynchronous path, and the caller sees it
            ' only as e.Error in the completed event.
            Dim alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm())
            ' callback and asyncState belong to the base class and are passed through unchanged.
            ' The base class relies on them to call OnEndQUARIRIAAddAlarms when the call finishes.
            Return Me.BeginQUARIRIAAddAlarms(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Called by the base class after the begin call completes and before the completed
        ''' handler.
        ''' </summary>
        Private Function OnEndQUARIRIAAddAlarms(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIAAddAlarms(result)
            ' Returns Nothing because the operation has no result. OnQUARIRIAAddAlarmsCompleted
            ' therefore builds plain AsyncCompletedEventArgs and never reads e.Results. An
            ' exception from EndQUARIRIAAddAlarms is caught by the base class and delivered as e.Error,
            ' not thrown to the caller.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Same routing as the version-information completed handler, but there is no result to
        ''' forward.
        ''' </summary>
        Private Sub OnQUARIRIAAddAlarmsCompleted(ByVal state As Object)
            ' Reads the event's backing field, which VB names with an Event suffix. It stays
            ' Nothing while no handler is attached.
            If (Not (Me.QUARIRIAAddAlarmsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs carries only the error, the cancellation flag and
                ' the user state. A handler should test e.Error before treating the alarms as
                ' added.
                RaiseEvent QUARIRIAAddAlarmsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing, so e.UserState will be Nothing in the
        ''' handler.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddAlarmsAsync(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm)
            Me.QUARIRIAAddAlarmsAsync(alarm, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting for the reply. The outcome arrives only through
        ''' QUARIRIAAddAlarmsCompleted, on the context captured at this call.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddAlarmsAsync(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_Alarm, ByVal userState As Object)
            If (Me.onBeginQUARIRIAAddAlarmsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAAddAlarmsDelegate = AddressOf Me.OnBeginQUARIRIAAddAlarms
            End If
            If (Me.onEndQUARIRIAAddAlarmsDelegate Is Nothing) Then
                Me.onEndQUARIRIAAddAlarmsDelegate = AddressOf Me.OnEndQUARIRIAAddAlarms
            End If
            If (Me.onQUARIRIAAddAlarmsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAAddAlarmsCompletedDelegate = AddressOf Me.OnQUARIRIAAddAlarmsCompleted
            End If
            ' The alarm array is the only element of inValues. OnBeginQUARIRIAAddAlarms reads it from
            ' index 0.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAAddAlarmsDelegate, New Object() {alarm}, Me.onEndQUARIRIAAddAlarmsDelegate, Me.onQUARIRIAAddAlarmsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Same shape as QUARIRIAAddAlarms, but the items are XML_AlarmCommandLine. The two operations
        ''' take different element types and cannot share one array.
        ''' </summary>
        Public Sub QUARIRIAAddAlarmsWithCommandLine(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAAddAlarmsWithCommandLine
            ' Blocking form. The XML_AlarmCommandLine array goes to the channel unchanged, and a
            ' fault is thrown to the caller.
            MyBase.Channel.QUARIRIAAddAlarmsWithCommandLine(alarm)
        End Sub
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to
        ''' EndQUARIRIAAddAlarmsWithCommandLine.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAAddAlarmsWithCommandLine(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAAddAlarmsWithCommandLine
            Return MyBase.Channel.BeginQUARIRIAAddAlarmsWithCommandLine(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Needed even without a return value, because a fault from the service is thrown only from
        ''' here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAAddAlarmsWithCommandLine(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAAddAlarmsWithCommandLine
            MyBase.Channel.EndQUARIRIAAddAlarmsWithCommandLine(result)
        End Sub
        
        ''' <summary>
        ''' Adapter called by InvokeAsync with the packed arguments, the base class's callback and
        ''' its asyncState.
        ''' </summary>
        Private Function OnBeginQUARIRIAAddAlarmsWithCommandLine(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIAAddAlarmsWithCommandLineAsync. The element type is
            ' XML_AlarmCommandLine, not XML_Alarm.
            Dim alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine())
            ' Passes the base class's callback and asyncState through, so that completion routes
            ' back to OnEndQUARIRIAAddAlarmsWithCommandLine.
            Return Me.BeginQUARIRIAAddAlarmsWithCommandLine(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Runs after the begin call completes and before the completed handler.
        ''' </summary>
        Private Function OnEndQUARIRIAAddAlarmsWithCommandLine(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIAAddAlarmsWithCommandLine(result)
            ' Returns no results array. The completed handler builds plain AsyncCompletedEventArgs
            ' and does not read e.Results.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIAAddAlarmsWithCommandLineAsync was called, and
        ''' raises the event only if a handler is attached.
        ''' </summary>
        Private Sub OnQUARIRIAAddAlarmsWithCommandLineCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAAddAlarmsWithCommandLineCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' e.Error, e.Cancelled and e.UserState come straight from the base class. A
                ' handler should check e.Error first.
                RaiseEvent QUARIRIAAddAlarmsWithCommandLineCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddAlarmsWithCommandLineAsync(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine)
            Me.QUARIRIAAddAlarmsWithCommandLineAsync(alarm, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The outcome arrives through
        ''' QUARIRIAAddAlarmsWithCommandLineCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddAlarmsWithCommandLineAsync(ByVal alarm() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmCommandLine, ByVal userState As Object)
            If (Me.onBeginQUARIRIAAddAlarmsWithCommandLineDelegate Is Nothing) Then
                Me.onBeginQUARIRIAAddAlarmsWithCommandLineDelegate = AddressOf Me.OnBeginQUARIRIAAddAlarmsWithCommandLine
            End If
            If (Me.onEndQUARIRIAAddAlarmsWithCommandLineDelegate Is Nothing) Then
                Me.onEndQUARIRIAAddAlarmsWithCommandLineDelegate = AddressOf Me.OnEndQUARIRIAAddAlarmsWithCommandLine
            End If
            If (Me.onQUARIRIAAddAlarmsWithCommandLineCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAAddAlarmsWithCommandLineCompletedDelegate = AddressOf Me.OnQUARIRIAAddAlarmsWithCommandLineCompleted
            End If
            ' Packs the XML_AlarmCommandLine array as the only element of inValues, and
            ' OnBeginQUARIRIAAddAlarmsWithCommandLine reads it back from index 0.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAAddAlarmsWithCommandLineDelegate, New Object() {alarm}, Me.onEndQUARIRIAAddAlarmsWithCommandLineDelegate, Me.onQUARIRIAAddAlarmsWithCommandLineCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form: sends an array of XML_DeviceRequest and waits for an array of
        ''' XML_DeviceAlarmDef. The device and door status calls use the same request element type.
        ''' </summary>
        Public Function QUARIRIAGetDeviceAlarms(ByVal DeviceAlarmRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceAlarmDef() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetDeviceAlarms
            Return MyBase.Channel.QUARIRIAGetDeviceAlarms(DeviceAlarmRequest)
        End Function
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to EndQUARIRIAGetDeviceAlarms,
        ''' which yields the alarm definitions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetDeviceAlarms(ByVal DeviceAlarmRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetDeviceAlarms
            Return MyBase.Channel.BeginQUARIRIAGetDeviceAlarms(DeviceAlarmRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the alarm definitions, waiting if the call has not finished yet, and throws any
        ''' fault from the service.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetDeviceAlarms(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceAlarmDef() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetDeviceAlarms
            Return MyBase.Channel.EndQUARIRIAGetDeviceAlarms(result)
        End Function
        
        ''' <summary>
        ''' Adapter that InvokeAsync calls with the packed request array.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetDeviceAlarms(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIAGetDeviceAlarmsAsync. The type must match the packed
            ' array.
            Dim DeviceAlarmRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest())
            ' The base class's callback and asyncState pass through unchanged.
            Return Me.BeginQUARIRIAGetDeviceAlarms(DeviceAlarmRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Packs the reply as a one-element results array. Even an empty or Nothing reply still
        ''' yields one element, so e.Results has length 1 whenever the end call succeeds.
        ''' </summary>
        Private Function OnEndQUARIRIAGetDeviceAlarms(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceAlarmDef = Me.EndQUARIRIAGetDeviceAlarms(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIAGetDeviceAlarmsAsync was called.
        ''' </summary>
        Private Sub OnQUARIRIAGetDeviceAlarmsCompleted(ByVal state As Object)
            ' Nothing is raised when no handler is attached, and the alarm array is then
            ' discarded.
            If (Not (Me.QUARIRIAGetDeviceAlarmsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The typed args receive e.Results as built by OnEndQUARIRIAGetDeviceAlarms, with the
                ' alarm array at index 0.
                RaiseEvent QUARIRIAGetDeviceAlarmsCompleted(Me, New QUARIRIAGetDeviceAlarmsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDeviceAlarmsAsync(ByVal DeviceAlarmRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest)
            Me.QUARIRIAGetDeviceAlarmsAsync(DeviceAlarmRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The alarm definitions arrive later in
        ''' QUARIRIAGetDeviceAlarmsCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDeviceAlarmsAsync(ByVal DeviceAlarmRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetDeviceAlarmsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetDeviceAlarmsDelegate = AddressOf Me.OnBeginQUARIRIAGetDeviceAlarms
            End If
            If (Me.onEndQUARIRIAGetDeviceAlarmsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetDeviceAlarmsDelegate = AddressOf Me.OnEndQUARIRIAGetDeviceAlarms
            End If
            If (Me.onQUARIRIAGetDeviceAlarmsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetDeviceAlarmsCompletedDelegate = AddressOf Me.OnQUARIRIAGetDeviceAlarmsCompleted
            End If
            ' The request array is the only element of inValues, read back from index 0 by
            ' OnBeginQUARIRIAGetDeviceAlarms.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetDeviceAlarmsDelegate, New Object() {DeviceAlarmRequest}, Me.onEndQUARIRIAGetDeviceAlarmsDelegate, Me.onQUARIRIAGetDeviceAlarmsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form with no return value. The call counts as accepted only because no
        ''' exception was thrown.
        ''' </summary>
        Public Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIASendDeviceCommand
            MyBase.Channel.QUARIRIASendDeviceCommand(SendCommandRequest)
        End Sub
        
        ''' <summary>
        ''' Begin form for sending device commands. The returned IAsyncResult is later handed to
        ''' EndQUARIRIASendDeviceCommand.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIASendDeviceCommand(ByVal SendCommandRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIASendDeviceCommand
            Return MyBase.Channel.BeginQUARIRIASendDeviceCommand(SendCommandRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the send and throws any fault. Skipping it would leave a failure unobserved.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIASendDeviceCommand(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIASendDeviceCommand
            MyBase.Channel.EndQUARIRIASendDeviceCommand(result)
        End Sub
        
        ''' <summary>
        ''' Adapter that InvokeAsync calls with the packed command array.
        ''' </summary>
        Private Function OnBeginQUARIRIASendDeviceCommand(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIASendDeviceCommandAsync.
            Dim SendCommandRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest())
            ' The base class's callback and asyncState pass through unchanged.
            Return Me.BeginQUARIRIASendDeviceCommand(SendCommandRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Runs after the begin call completes, before the completed handler.
        ''' </summary>
        Private Function OnEndQUARIRIASendDeviceCommand(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIASendDeviceCommand(result)
            ' Returns no results, so the completed handler raises plain AsyncCompletedEventArgs.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIASendDeviceCommandAsync was called, and raises
        ''' the event only if a handler is attached.
        ''' </summary>
        Private Sub OnQUARIRIASendDeviceCommandCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIASendDeviceCommandCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The only sign of success is e.Error being Nothing and e.Cancelled being False.
                RaiseEvent QUARIRIASendDeviceCommandCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIASendDeviceCommandAsync(ByVal SendCommandRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest)
            Me.QUARIRIASendDeviceCommandAsync(SendCommandRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The outcome arrives through QUARIRIASendDeviceCommandCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIASendDeviceCommandAsync(ByVal SendCommandRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_SendDeviceCommandRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIASendDeviceCommandDelegate Is Nothing) Then
                Me.onBeginQUARIRIASendDeviceCommandDelegate = AddressOf Me.OnBeginQUARIRIASendDeviceCommand
            End If
            If (Me.onEndQUARIRIASendDeviceCommandDelegate Is Nothing) Then
                Me.onEndQUARIRIASendDeviceCommandDelegate = AddressOf Me.OnEndQUARIRIASendDeviceCommand
            End If
            If (Me.onQUARIRIASendDeviceCommandCompletedDelegate Is Nothing) Then
                Me.onQUARIRIASendDeviceCommandCompletedDelegate = AddressOf Me.OnQUARIRIASendDeviceCommandCompleted
            End If
            ' The command array is the only element of inValues, read back from index 0 by
            ' OnBeginQUARIRIASendDeviceCommand.
            MyBase.InvokeAsync(Me.onBeginQUARIRIASendDeviceCommandDelegate, New Object() {SendCommandRequest}, Me.onEndQUARIRIASendDeviceCommandDelegate, Me.onQUARIRIASendDeviceCommandCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form: sends XML_DeviceRequest items and waits for an XML_DeviceStatus array.
        ''' </summary>
        Public Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetDeviceStatus
            Return MyBase.Channel.QUARIRIAGetDeviceStatus(DeviceStatusRequest)
        End Function
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to EndQUARIRIAGetDeviceStatus.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetDeviceStatus
            Return MyBase.Channel.BeginQUARIRIAGetDeviceStatus(DeviceStatusRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the status array, waiting if needed, and throws any fault from the service.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetDeviceStatus(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetDeviceStatus
            Return MyBase.Channel.EndQUARIRIAGetDeviceStatus(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetDeviceStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIAGetDeviceStatusAsync. The door status path uses the
            ' same element type but its own packing.
            Dim DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest())
            ' The base class's callback and asyncState pass through unchanged.
            Return Me.BeginQUARIRIAGetDeviceStatus(DeviceStatusRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Packs the status reply as a one-element results array, so e.Results has length 1 even
        ''' when the reply array is empty.
        ''' </summary>
        Private Function OnEndQUARIRIAGetDeviceStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus = Me.EndQUARIRIAGetDeviceStatus(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIAGetDeviceStatusAsync was called.
        ''' </summary>
        Private Sub OnQUARIRIAGetDeviceStatusCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetDeviceStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The typed args receive e.Results as built by OnEndQUARIRIAGetDeviceStatus, with the
                ' status array at index 0.
                RaiseEvent QUARIRIAGetDeviceStatusCompleted(Me, New QUARIRIAGetDeviceStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDeviceStatusAsync(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest)
            Me.QUARIRIAGetDeviceStatusAsync(DeviceStatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The status array arrives later in
        ''' QUARIRIAGetDeviceStatusCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDeviceStatusAsync(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetDeviceStatusDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetDeviceStatusDelegate = AddressOf Me.OnBeginQUARIRIAGetDeviceStatus
            End If
            If (Me.onEndQUARIRIAGetDeviceStatusDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetDeviceStatusDelegate = AddressOf Me.OnEndQUARIRIAGetDeviceStatus
            End If
            If (Me.onQUARIRIAGetDeviceStatusCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetDeviceStatusCompletedDelegate = AddressOf Me.OnQUARIRIAGetDeviceStatusCompleted
            End If
            ' The request array is the only element of inValues, read from index 0 by
            ' OnBeginQUARIRIAGetDeviceStatus.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetDeviceStatusDelegate, New Object() {DeviceStatusRequest}, Me.onEndQUARIRIAGetDeviceStatusDelegate, Me.onQUARIRIAGetDeviceStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Door status shares both the request type and the reply type of QUARIRIAGetDeviceStatus. The
        ''' same XML_DeviceRequest array can go to either operation; only the service operation
        ''' invoked differs.
        ''' </summary>
        Public Function QUARIRIAGetDoorStatus(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetDoorStatus
            ' Blocking form. It waits for the reply and throws any fault to the caller.
            Return MyBase.Channel.QUARIRIAGetDoorStatus(DeviceStatusRequest)
        End Function
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to EndQUARIRIAGetDoorStatus.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetDoorStatus(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetDoorStatus
            Return MyBase.Channel.BeginQUARIRIAGetDoorStatus(DeviceStatusRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the door status array, waiting if needed, and throws any fault from the service.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetDoorStatus(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetDoorStatus
            Return MyBase.Channel.EndQUARIRIAGetDoorStatus(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetDoorStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIAGetDoorStatusAsync.
            Dim DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest())
            ' The base class's callback and asyncState pass through unchanged.
            Return Me.BeginQUARIRIAGetDoorStatus(DeviceStatusRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Packs the reply at index 0 of a one-element results array, the same layout the device
        ''' status path uses.
        ''' </summary>
        Private Function OnEndQUARIRIAGetDoorStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceStatus = Me.EndQUARIRIAGetDoorStatus(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIAGetDoorStatusAsync was called, and only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnQUARIRIAGetDoorStatusCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetDoorStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The typed args receive e.Results as built by OnEndQUARIRIAGetDoorStatus, with the
                ' status array at index 0.
                RaiseEvent QUARIRIAGetDoorStatusCompleted(Me, New QUARIRIAGetDoorStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDoorStatusAsync(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest)
            Me.QUARIRIAGetDoorStatusAsync(DeviceStatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The reply arrives through QUARIRIAGetDoorStatusCompleted, not
        ''' through QUARIRIAGetDeviceStatusCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetDoorStatusAsync(ByVal DeviceStatusRequest() As SMS_Xml_Proxy.SMSXmlWebService8.XML_DeviceRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetDoorStatusDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetDoorStatusDelegate = AddressOf Me.OnBeginQUARIRIAGetDoorStatus
            End If
            If (Me.onEndQUARIRIAGetDoorStatusDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetDoorStatusDelegate = AddressOf Me.OnEndQUARIRIAGetDoorStatus
            End If
            If (Me.onQUARIRIAGetDoorStatusCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetDoorStatusCompletedDelegate = AddressOf Me.OnQUARIRIAGetDoorStatusCompleted
            End If
            ' The request array is the only element of inValues, read from index 0 by
            ' OnBeginQUARIRIAGetDoorStatus.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetDoorStatusDelegate, New Object() {DeviceStatusRequest}, Me.onEndQUARIRIAGetDoorStatusDelegate, Me.onQUARIRIAGetDoorStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Writes the categories in one request. The element type matches what
        ''' QUARIRIAGetAlarmActivityCategory returns, so an array read from there can be sent back here.
        ''' </summary>
        Public Sub QUARIRIASetAlarmActivityCategory(ByVal AlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIASetAlarmActivityCategory
            ' Blocking form with no return value. A fault from the service surfaces here as an
            ' exception.
            MyBase.Channel.QUARIRIASetAlarmActivityCategory(AlarmActivityCategory)
        End Sub
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to
        ''' EndQUARIRIASetAlarmActivityCategory.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIASetAlarmActivityCategory(ByVal AlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIASetAlarmActivityCategory
            Return MyBase.Channel.BeginQUARIRIASetAlarmActivityCategory(AlarmActivityCategory, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the write and throws any fault. It must be called even though nothing is
        ''' returned.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIASetAlarmActivityCategory(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIASetAlarmActivityCategory
            MyBase.Channel.EndQUARIRIASetAlarmActivityCategory(result)
        End Sub
        
        Private Function OnBeginQUARIRIASetAlarmActivityCategory(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads index 0 as packed by QUARIRIASetAlarmActivityCategoryAsync.
            Dim AlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory())
            ' The base class's callback and asyncState pass through unchanged.
            Return Me.BeginQUARIRIASetAlarmActivityCategory(AlarmActivityCategory, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIASetAlarmActivityCategory(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIASetAlarmActivityCategory(result)
            ' Returns no results, so the completed handler raises plain AsyncCompletedEventArgs.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when QUARIRIASetAlarmActivityCategoryAsync was called, and
        ''' only when a handler is attached.
        ''' </summary>
        Private Sub OnQUARIRIASetAlarmActivityCategoryCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIASetAlarmActivityCategoryCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIASetAlarmActivityCategoryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without userState. It forwards Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIASetAlarmActivityCategoryAsync(ByVal AlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory)
            Me.QUARIRIASetAlarmActivityCategoryAsync(AlarmActivityCategory, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The outcome arrives through
        ''' QUARIRIASetAlarmActivityCategoryCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIASetAlarmActivityCategoryAsync(ByVal AlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory, ByVal userState As Object)
            If (Me.onBeginQUARIRIASetAlarmActivityCategoryDelegate Is Nothing) Then
                Me.onBeginQUARIRIASetAlarmActivityCategoryDelegate = AddressOf Me.OnBeginQUARIRIASetAlarmActivityCategory
            End If
            If (Me.onEndQUARIRIASetAlarmActivityCategoryDelegate Is Nothing) Then
                Me.onEndQUARIRIASetAlarmActivityCategoryDelegate = AddressOf Me.OnEndQUARIRIASetAlarmActivityCategory
            End If
            If (Me.onQUARIRIASetAlarmActivityCategoryCompletedDelegate Is Nothing) Then
                Me.onQUARIRIASetAlarmActivityCategoryCompletedDelegate = AddressOf Me.OnQUARIRIASetAlarmActivityCategoryCompleted
            End If
            ' The category array is the only element of inValues.
            ' OnBeginQUARIRIASetAlarmActivityCategory reads it from index 0.
            MyBase.InvokeAsync(Me.onBeginQUARIRIASetAlarmActivityCategoryDelegate, New Object() {AlarmActivityCategory}, Me.onEndQUARIRIASetAlarmActivityCategoryDelegate, Me.onQUARIRIASetAlarmActivityCategoryCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments. Returns the categories as an array of the same type that
        ''' QUARIRIASetAlarmActivityCategory accepts.
        ''' </summary>
        Public Function QUARIRIAGetAlarmActivityCategory() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetAlarmActivityCategory
            ' Blocking call with no arguments. It waits for the category array and throws any
            ' fault.
            Return MyBase.Channel.QUARIRIAGetAlarmActivityCategory
        End Function
        
        ''' <summary>
        ''' Begin form. The returned IAsyncResult is later handed to
        ''' EndQUARIRIAGetAlarmActivityCategory.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetAlarmActivityCategory(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetAlarmActivityCategory
            Return MyBase.Channel.BeginQUARIRIAGetAlarmActivityCategory(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the category array, waiting if the call has not finished yet.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetAlarmActivityCategory(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetAlarmActivityCategory
            Return MyBase.Channel.EndQUARIRIAGetAlarmActivityCategory(result)
        End Function
        
        ''' <summary>
        ''' The operation has no parameters, so inValues is ignored, as in the version-information
        ''' adapter.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetAlarmActivityCategory(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetAlarmActivityCategory(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Called by the base class once the begin call completes.
        ''' </summary>
        Private Function OnEndQUARIRIAGetAlarmActivityCategory(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As SMS_Xml_Proxy.SMSXmlWebService8.XML_AlarmActivityCategory = Me.EndQUARIRIAGetAlarmActivityCategory(result)
            ' Wraps the category array as the single element of the results array, where a
            ' completed handler would read it from index 0.
            Return New Object() {retVal}
        End Function
        
    End Class
    
End Namespace
