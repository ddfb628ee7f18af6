' Forwards a set of service operations from client code to the channel held by the base
' ClientBase. They cover extended alarms, reader group, floor group and access code edits,
' renames, cardholder antipassback zone set, neutral reset and lookup, a PC door control command
' and GetData. Eight of the operations come in three forms: a blocking call, a Begin/End pair for
' the IAsyncResult pattern, and an event-based XxxAsync method. On the event path, XxxAsync packs
' the argument into an Object array and calls InvokeAsync. The base then calls OnBeginXxx to
' unpack it and call BeginXxx, calls OnEndXxx when the reply arrives, and posts OnXxxCompleted,
' which raises XxxCompleted. Each XxxAsync fills per-operation delegate fields on first use, and
' later calls reuse them.
Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Event-based start of the door control command. The caller's userState comes back
        ''' unchanged as UserState in the completion event, and the method does not wait for the
        ''' reply.
        ''' </summary>
        Public Overloads Sub QUARIRIASendPCDoorControlAccessCommandAsync(ByVal PCDoorControlRequest As XML_PCDoorControlRequest, ByVal userState As Object)
            ' Each delegate field is filled the first time this method runs and is reused by every
            ' later call on the same client, so repeated calls do not create new delegates.
            If (Me.onBeginQUARIRIASendPCDoorControlAccessCommandDelegate Is Nothing) Then
                Me.onBeginQUARIRIASendPCDoorControlAccessCommandDelegate = AddressOf Me.OnBeginQUARIRIASendPCDoorControlAccessCommand
            End If
            If (Me.onEndQUARIRIASendPCDoorControlAccessCommandDelegate Is Nothing) Then
                Me.onEndQUARIRIASendPCDoorControlAccessCommandDelegate = AddressOf Me.OnEndQUARIRIASendPCDoorControlAccessCommand
            End If
            If (Me.onQUARIRIASendPCDoorControlAccessCommandCompletedDelegate Is Nothing) Then
                Me.onQUARIRIASendPCDoorControlAccessCommandCompletedDelegate = AddressOf Me.OnQUARIRIASendPCDoorControlAccessCommandCompleted
            End If
            ' InvokeAsync calls the begin delegate with this array and the end delegate when the
            ' reply arrives. It then posts the completed callback to the synchronization context
            ' captured here, so a call started on a UI thread raises its event on that thread. The
            ' position of the request in the array must match the inValues index read by
            ' OnBeginQUARIRIASendPCDoorControlAccessCommand.
            MyBase.InvokeAsync(Me.onBeginQUARIRIASendPCDoorControlAccessCommandDelegate, New Object() {PCDoorControlRequest}, Me.onEndQUARIRIASendPCDoorControlAccessCommandDelegate, Me.onQUARIRIASendPCDoorControlAccessCommandCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking form. The call goes straight to the base's Channel, so the caller's thread
        ''' waits for the service, and any fault surfaces as an exception here. The first use of
        ''' Channel on this client creates the channel if it does not exist yet.
        ''' </summary>
        Public Sub QUARIRIAAddExtendedAlarms(ByVal alarm() As XML_ExtendedAlarm) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAAddExtendedAlarms
            MyBase.Channel.QUARIRIAAddExtendedAlarms(alarm)
        End Sub
        
        ''' <summary>
        ''' IAsyncResult form, hidden from default IntelliSense lists by the EditorBrowsable
        ''' setting. The callback runs when the reply arrives, on a thread picked by the channel.
        ''' Unlike the Async form's event, it is not marshaled to the caller's synchronization
        ''' context. asyncState comes back as the result's AsyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAAddExtendedAlarms(ByVal alarm() As XML_ExtendedAlarm, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAAddExtendedAlarms
            Return MyBase.Channel.BeginQUARIRIAAddExtendedAlarms(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult returned by BeginQUARIRIAAddExtendedAlarms. It waits if
        ''' the call is still running and rethrows any fault the service returned, which is how a
        ''' Begin-started call learns of a failed reply.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAAddExtendedAlarms(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAAddExtendedAlarms
            MyBase.Channel.EndQUARIRIAAddExtendedAlarms(result)
        End Sub
        
        ''' <summary>
        ''' Serves as the begin delegate passed to InvokeAsync and runs on the thread that called
        ''' QUARIRIAAddExtendedAlarmsAsync. If it throws, InvokeAsync catches the exception and
        ''' reports it through e.Error of the completed event rather than to the caller.
        ''' </summary>
        Private Function OnBeginQUARIRIAAddExtendedAlarms(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues is the array built in QUARIRIAAddExtendedAlarmsAsync, and element 0 is the
            ' whole alarm array, not its first alarm. For three alarms, inValues has length 1 and
            ' inValues(0) has length 3. A Nothing argument casts to Nothing without error and is
            ' passed on to the service as is.
            Dim alarm() As XML_ExtendedAlarm = CType(inValues(0),XML_ExtendedAlarm())
            ' Goes through the class's own Begin method instead of Channel directly, so both
            ' asynchronous forms reach the service by the same call. The asyncState here is the
            ' operation context created by InvokeAsync, not the caller's userState.
            Return Me.BeginQUARIRIAAddExtendedAlarms(alarm, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End delegate for InvokeAsync. The operation has no return value, so Nothing is returned,
        ''' and e.Results in the completed step is Nothing as well. The completed handler below
        ''' never reads it.
        ''' </summary>
        Private Function OnEndQUARIRIAAddExtendedAlarms(ByVal result As System.IAsyncResult) As Object()
            ' Rethrows a service fault. InvokeAsync catches it and passes it on as e.Error, so
            ' nothing is thrown on the caller's thread.
            Me.EndQUARIRIAAddExtendedAlarms(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Completion callback that InvokeAsync posts through the synchronization context captured
        ''' when the call started. It copies Error, Cancelled and UserState into a plain
        ''' AsyncCompletedEventArgs, since this operation has no results to carry.
        ''' </summary>
        Private Sub OnQUARIRIAAddExtendedAlarmsCompleted(ByVal state As Object)
            ' QUARIRIAAddExtendedAlarmsCompletedEvent is the hidden field Visual Basic creates for
            ' the event. When no handler is attached it is Nothing, and the cast and the new
            ' argument object are skipped.
            If (Not (Me.QUARIRIAAddExtendedAlarmsCompletedEvent) Is Nothing) Then
                ' state is the InvokeAsyncCompletedEventArgs that the base passes to the callback
                ' registered with InvokeAsync, which is why a direct cast is used.
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' UserState is passed on unchanged, so a handler can tell overlapping calls apart.
                ' Two calls started with userState 1 and 2 raise this event twice, with
                ' e.UserState 1 and 2, in whichever order the replies complete.
                RaiseEvent QUARIRIAAddExtendedAlarmsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState. Handlers then see e.UserState as Nothing and cannot use it
        ''' to tell apart overlapping calls made through this overload.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddExtendedAlarmsAsync(ByVal alarm() As XML_ExtendedAlarm)
            Me.QUARIRIAAddExtendedAlarmsAsync(alarm, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the send on the calling thread through the begin delegate and returns without
        ''' waiting for the reply. Success or failure is reported through
        ''' QUARIRIAAddExtendedAlarmsCompleted.
        ''' </summary>
        Public Overloads Sub QUARIRIAAddExtendedAlarmsAsync(ByVal alarm() As XML_ExtendedAlarm, ByVal userState As Object)
            If (Me.onBeginQUARIRIAAddExtendedAlarmsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAAddExtendedAlarmsDelegate = AddressOf Me.OnBeginQUARIRIAAddExtendedAlarms
            End If
            If (Me.onEndQUARIRIAAddExtendedAlarmsDelegate Is Nothing) Then
                Me.onEndQUARIRIAAddExtendedAlarmsDelegate = AddressOf Me.OnEndQUARIRIAAddExtendedAlarms
            End If
            If (Me.onQUARIRIAAddExtendedAlarmsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAAddExtendedAlarmsCompletedDelegate = AddressOf Me.OnQUARIRIAAddExtendedAlarmsCompleted
            End If
            ' The braces wrap the alarm array as one element instead of spreading it, which is
            ' what the inValues(0) cast in OnBeginQUARIRIAAddExtendedAlarms expects. Adding a
            ' parameter means changing this array and that cast together, in the same order.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAAddExtendedAlarmsDelegate, New Object() {alarm}, Me.onEndQUARIRIAAddExtendedAlarmsDelegate, Me.onQUARIRIAAddExtendedAlarmsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the document to the channel as given, without any check in the proxy, and blocks
        ''' until the service answers.
        ''' </summary>
        Public Sub QUARIRIAEditReaderGroup(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAEditReaderGroup
            MyBase.Channel.QUARIRIAEditReaderGroup(EditReaderGroupDocument)
        End Sub
        
        ''' <summary>
        ''' Begin half of the IAsyncResult pattern for the reader group edit. Each Begin call is
        ''' paired with one EndQUARIRIAEditReaderGroup call on the IAsyncResult it returns, since a
        ''' service fault is only thrown by that End call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAEditReaderGroup(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAEditReaderGroup
            Return MyBase.Channel.BeginQUARIRIAEditReaderGroup(EditReaderGroupDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Waits for completion if needed and rethrows any fault. It expects the IAsyncResult from
        ''' BeginQUARIRIAEditReaderGroup, not one from another operation's Begin method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAEditReaderGroup(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAEditReaderGroup
            MyBase.Channel.EndQUARIRIAEditReaderGroup(result)
        End Sub
        
        Private Function OnBeginQUARIRIAEditReaderGroup(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same contract as the alarms operation. Element 0 is the document placed in the array
            ' by QUARIRIAEditReaderGroupAsync, and a Nothing document passes through without error.
            Dim EditReaderGroupDocument As XML_EditReaderGroupDocument = CType(inValues(0),XML_EditReaderGroupDocument)
            ' The document at element 0 is the only argument this operation has, so no other index
            ' of inValues is read.
            Return Me.BeginQUARIRIAEditReaderGroup(EditReaderGroupDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns Nothing because the edit yields no value. Any exception from the End step is
        ''' captured by InvokeAsync and becomes e.Error for OnQUARIRIAEditReaderGroupCompleted.
        ''' </summary>
        Private Function OnEndQUARIRIAEditReaderGroup(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIAEditReaderGroup(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' A failed edit also raises QUARIRIAEditReaderGroupCompleted. Check e.Error in the handler,
        ''' because the exception from the end step is not thrown anywhere else.
        ''' </summary>
        Private Sub OnQUARIRIAEditReaderGroupCompleted(ByVal state As Object)
            ' Skips building event arguments when no handler is attached to
            ' QUARIRIAEditReaderGroupCompleted.
            If (Not (Me.QUARIRIAEditReaderGroupCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAEditReaderGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as the two-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAEditReaderGroupAsync(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument)
            Me.QUARIRIAEditReaderGroupAsync(EditReaderGroupDocument, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAEditReaderGroupAsync(ByVal EditReaderGroupDocument As XML_EditReaderGroupDocument, ByVal userState As Object)
            If (Me.onBeginQUARIRIAEditReaderGroupDelegate Is Nothing) Then
                Me.onBeginQUARIRIAEditReaderGroupDelegate = AddressOf Me.OnBeginQUARIRIAEditReaderGroup
            End If
            If (Me.onEndQUARIRIAEditReaderGroupDelegate Is Nothing) Then
                Me.onEndQUARIRIAEditReaderGroupDelegate = AddressOf Me.OnEndQUARIRIAEditReaderGroup
            End If
            If (Me.onQUARIRIAEditReaderGroupCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAEditReaderGroupCompletedDelegate = AddressOf Me.OnQUARIRIAEditReaderGroupCompleted
            End If
            ' The document is the only element, so its index must stay in step with the cast in
            ' OnBeginQUARIRIAEditReaderGroup.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAEditReaderGroupDelegate, New Object() {EditReaderGroupDocument}, Me.onEndQUARIRIAEditReaderGroupDelegate, Me.onQUARIRIAEditReaderGroupCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocks until the service replies, and faults are thrown to the caller. The background
        ''' form reports the same faults only through e.Error of QUARIRIAEditFloorGroupCompleted.
        ''' </summary>
        Public Sub QUARIRIAEditFloorGroup(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAEditFloorGroup
            MyBase.Channel.QUARIRIAEditFloorGroup(EditFloorGroupDocument)
        End Sub
        
        ''' <summary>
        ''' With a caller-supplied callback, asyncState comes back unchanged as the IAsyncResult's
        ''' AsyncState. When reached from OnBeginQUARIRIAEditFloorGroup, it holds the InvokeAsync
        ''' context instead of any user value.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAEditFloorGroup(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAEditFloorGroup
            Return MyBase.Channel.BeginQUARIRIAEditFloorGroup(EditFloorGroupDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginQUARIRIAEditFloorGroup. Calling it before the reply
        ''' arrives blocks the calling thread until the reply comes.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAEditFloorGroup(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAEditFloorGroup
            MyBase.Channel.EndQUARIRIAEditFloorGroup(result)
        End Sub
        
        ''' <summary>
        ''' Unpacks the single document that QUARIRIAEditFloorGroupAsync placed at index 0. The
        ''' array built there has length 1.
        ''' </summary>
        Private Function OnBeginQUARIRIAEditFloorGroup(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim EditFloorGroupDocument As XML_EditFloorGroupDocument = CType(inValues(0),XML_EditFloorGroupDocument)
            Return Me.BeginQUARIRIAEditFloorGroup(EditFloorGroupDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Calls End to complete the call and rethrow any fault. There is no value to hand back, so
        ''' Nothing is returned.
        ''' </summary>
        Private Function OnEndQUARIRIAEditFloorGroup(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIAEditFloorGroup(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Runs on the synchronization context captured when QUARIRIAEditFloorGroupAsync ran. A
        ''' fault appears in e.Error, and e.Cancelled is copied as the base reports it.
        ''' </summary>
        Private Sub OnQUARIRIAEditFloorGroupCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAEditFloorGroupCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAEditFloorGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shortcut with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAEditFloorGroupAsync(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument)
            Me.QUARIRIAEditFloorGroupAsync(EditFloorGroupDocument, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based floor group edit. It returns once the send has started, and
        ''' QUARIRIAEditFloorGroupCompleted is raised later on the captured context, once per call.
        ''' </summary>
        Public Overloads Sub QUARIRIAEditFloorGroupAsync(ByVal EditFloorGroupDocument As XML_EditFloorGroupDocument, ByVal userState As Object)
            If (Me.onBeginQUARIRIAEditFloorGroupDelegate Is Nothing) Then
                Me.onBeginQUARIRIAEditFloorGroupDelegate = AddressOf Me.OnBeginQUARIRIAEditFloorGroup
            End If
            If (Me.onEndQUARIRIAEditFloorGroupDelegate Is Nothing) Then
                Me.onEndQUARIRIAEditFloorGroupDelegate = AddressOf Me.OnEndQUARIRIAEditFloorGroup
            End If
            If (Me.onQUARIRIAEditFloorGroupCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAEditFloorGroupCompletedDelegate = AddressOf Me.OnQUARIRIAEditFloorGroupCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIAEditFloorGroupDelegate, New Object() {EditFloorGroupDocument}, Me.onEndQUARIRIAEditFloorGroupDelegate, Me.onQUARIRIAEditFloorGroupCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocks until the service replies, and faults are thrown here. QUARIRIAEditAccessCodeAsync
        ''' reports the same outcome through QUARIRIAEditAccessCodeCompleted instead.
        ''' </summary>
        Public Sub QUARIRIAEditAccessCode(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAEditAccessCode
            MyBase.Channel.QUARIRIAEditAccessCode(EditAccessCodeDocument)
        End Sub
        
        ''' <summary>
        ''' Starts the access code edit without blocking. The supplied callback is invoked once the
        ''' channel completes the call, after which EndQUARIRIAEditAccessCode returns or throws
        ''' without waiting.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAEditAccessCode(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAEditAccessCode
            Return MyBase.Channel.BeginQUARIRIAEditAccessCode(EditAccessCodeDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginQUARIRIAEditAccessCode and must receive its IAsyncResult. A fault from
        ''' the service is thrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIAEditAccessCode(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAEditAccessCode
            MyBase.Channel.EndQUARIRIAEditAccessCode(result)
        End Sub
        
        ''' <summary>
        ''' Casts element 0 back to the document type. A value of another type in that slot raises
        ''' InvalidCastException, which InvokeAsync reports through e.Error.
        ''' </summary>
        Private Function OnBeginQUARIRIAEditAccessCode(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim EditAccessCodeDocument As XML_EditAccessCodeDocument = CType(inValues(0),XML_EditAccessCodeDocument)
            Return Me.BeginQUARIRIAEditAccessCode(EditAccessCodeDocument, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Nothing here becomes e.Results, which OnQUARIRIAEditAccessCodeCompleted does not pass
        ''' on.
        ''' </summary>
        Private Function OnEndQUARIRIAEditAccessCode(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIAEditAccessCode(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Converts the base's completion arguments into AsyncCompletedEventArgs for
        ''' QUARIRIAEditAccessCodeCompleted. With no handler attached, the method does nothing.
        ''' </summary>
        Private Sub OnQUARIRIAEditAccessCodeCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAEditAccessCodeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAEditAccessCodeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAEditAccessCodeAsync(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument)
            Me.QUARIRIAEditAccessCodeAsync(EditAccessCodeDocument, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first call fills the three delegate fields. Later calls on the same client reuse
        ''' them and pass a new one-element argument array each time.
        ''' </summary>
        Public Overloads Sub QUARIRIAEditAccessCodeAsync(ByVal EditAccessCodeDocument As XML_EditAccessCodeDocument, ByVal userState As Object)
            If (Me.onBeginQUARIRIAEditAccessCodeDelegate Is Nothing) Then
                Me.onBeginQUARIRIAEditAccessCodeDelegate = AddressOf Me.OnBeginQUARIRIAEditAccessCode
            End If
            If (Me.onEndQUARIRIAEditAccessCodeDelegate Is Nothing) Then
                Me.onEndQUARIRIAEditAccessCodeDelegate = AddressOf Me.OnEndQUARIRIAEditAccessCode
            End If
            If (Me.onQUARIRIAEditAccessCodeCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAEditAccessCodeCompletedDelegate = AddressOf Me.OnQUARIRIAEditAccessCodeCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIAEditAccessCodeDelegate, New Object() {EditAccessCodeDocument}, Me.onEndQUARIRIAEditAccessCodeDelegate, Me.onQUARIRIAEditAccessCodeCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking rename. The request goes to the channel as given, and the call returns only
        ''' after the service answers or a fault is thrown.
        ''' </summary>
        Public Sub QUARIRIARename(ByVal RenameRequest As XML_RenameRequest) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIARename
            MyBase.Channel.QUARIRIARename(RenameRequest)
        End Sub
        
        ''' <summary>
        ''' Begin form of the rename. With a Nothing callback, the caller must wait on or poll the
        ''' returned IAsyncResult and then call EndQUARIRIARename.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIARename(ByVal RenameRequest As XML_RenameRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIARename
            Return MyBase.Channel.BeginQUARIRIARename(RenameRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes a rename started by BeginQUARIRIARename and throws any service fault.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIARename(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIARename
            MyBase.Channel.EndQUARIRIARename(result)
        End Sub
        
        ''' <summary>
        ''' Begin delegate for the rename. Element 0 is the request placed there by
        ''' QUARIRIARenameAsync.
        ''' </summary>
        Private Function OnBeginQUARIRIARename(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim RenameRequest As XML_RenameRequest = CType(inValues(0),XML_RenameRequest)
            Return Me.BeginQUARIRIARename(RenameRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' No rename result exists, so Nothing is returned after End confirms success or throws.
        ''' </summary>
        Private Function OnEndQUARIRIARename(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIARename(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Completion step for the rename, run on the context captured by QUARIRIARenameAsync. It
        ''' raises QUARIRIARenameCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnQUARIRIARenameCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIARenameCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIARenameCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as calling the two-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIARenameAsync(ByVal RenameRequest As XML_RenameRequest)
            Me.QUARIRIARenameAsync(RenameRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based rename. The outcome, including any fault, arrives in
        ''' QUARIRIARenameCompleted, not as an exception from this method.
        ''' </summary>
        Public Overloads Sub QUARIRIARenameAsync(ByVal RenameRequest As XML_RenameRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIARenameDelegate Is Nothing) Then
                Me.onBeginQUARIRIARenameDelegate = AddressOf Me.OnBeginQUARIRIARename
            End If
            If (Me.onEndQUARIRIARenameDelegate Is Nothing) Then
                Me.onEndQUARIRIARenameDelegate = AddressOf Me.OnEndQUARIRIARename
            End If
            If (Me.onQUARIRIARenameCompletedDelegate Is Nothing) Then
                Me.onQUARIRIARenameCompletedDelegate = AddressOf Me.OnQUARIRIARenameCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIARenameDelegate, New Object() {RenameRequest}, Me.onEndQUARIRIARenameDelegate, Me.onQUARIRIARenameCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Uses the same request type as QUARIRIASetCardHoldersAntipassbackToNeutral, so the action
        ''' taken depends on which operation is called, not on anything in the request.
        ''' </summary>
        Public Sub QUARIRIASetCardHoldersAntipassbackZone(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIASetCardHoldersAntipassbackZone
            ' Blocking call. The request is forwarded unchanged, and the zone update is done by
            ' the service, not by this proxy.
            MyBase.Channel.QUARIRIASetCardHoldersAntipassbackZone(CardholderAntipassbackRequest)
        End Sub
        
        ''' <summary>
        ''' Begin form of the zone set. The callback and asyncState go to the channel untouched.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIASetCardHoldersAntipassbackZone(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIASetCardHoldersAntipassbackZone
            Return MyBase.Channel.BeginQUARIRIASetCardHoldersAntipassbackZone(CardholderAntipassbackRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends a zone set started with BeginQUARIRIASetCardHoldersAntipassbackZone and rethrows
        ''' any fault.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIASetCardHoldersAntipassbackZone(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIASetCardHoldersAntipassbackZone
            MyBase.Channel.EndQUARIRIASetCardHoldersAntipassbackZone(result)
        End Sub
        
        ''' <summary>
        ''' Element 0 is the request placed in the array by
        ''' QUARIRIASetCardHoldersAntipassbackZoneAsync. The cast must match that type, or the call
        ''' fails before anything is sent.
        ''' </summary>
        Private Function OnBeginQUARIRIASetCardHoldersAntipassbackZone(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest = CType(inValues(0),XML_CardholderAntipassbackRequest)
            Return Me.BeginQUARIRIASetCardHoldersAntipassbackZone(CardholderAntipassbackRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End delegate for the zone set. It returns Nothing because the operation has no result.
        ''' </summary>
        Private Function OnEndQUARIRIASetCardHoldersAntipassbackZone(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIASetCardHoldersAntipassbackZone(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Raises QUARIRIASetCardHoldersAntipassbackZoneCompleted with the error, cancel flag and
        ''' userState of the finished call.
        ''' </summary>
        Private Sub OnQUARIRIASetCardHoldersAntipassbackZoneCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIASetCardHoldersAntipassbackZoneCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIASetCardHoldersAntipassbackZoneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shortcut with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIASetCardHoldersAntipassbackZoneAsync(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest)
            Me.QUARIRIASetCardHoldersAntipassbackZoneAsync(CardholderAntipassbackRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the zone set without blocking. The three delegate fields are filled on first use
        ''' and then reused.
        ''' </summary>
        Public Overloads Sub QUARIRIASetCardHoldersAntipassbackZoneAsync(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIASetCardHoldersAntipassbackZoneDelegate Is Nothing) Then
                Me.onBeginQUARIRIASetCardHoldersAntipassbackZoneDelegate = AddressOf Me.OnBeginQUARIRIASetCardHoldersAntipassbackZone
            End If
            If (Me.onEndQUARIRIASetCardHoldersAntipassbackZoneDelegate Is Nothing) Then
                Me.onEndQUARIRIASetCardHoldersAntipassbackZoneDelegate = AddressOf Me.OnEndQUARIRIASetCardHoldersAntipassbackZone
            End If
            If (Me.onQUARIRIASetCardHoldersAntipassbackZoneCompletedDelegate Is Nothing) Then
                Me.onQUARIRIASetCardHoldersAntipassbackZoneCompletedDelegate = AddressOf Me.OnQUARIRIASetCardHoldersAntipassbackZoneCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIASetCardHoldersAntipassbackZoneDelegate, New Object() {CardholderAntipassbackRequest}, Me.onEndQUARIRIASetCardHoldersAntipassbackZoneDelegate, Me.onQUARIRIASetCardHoldersAntipassbackZoneCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocks and returns the service's reply unchanged. The background form delivers the same
        ''' value through QUARIRIAGetCurrentAntiPassbackZoneCompleted.
        ''' </summary>
        Public Function QUARIRIAGetCurrentAntiPassbackZone(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest) As XML_CurrentAntiPassbackForCardHolder Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetCurrentAntiPassbackZone
            Return MyBase.Channel.QUARIRIAGetCurrentAntiPassbackZone(GetCurrentAntiPassbackZoneRequest)
        End Function
        
        ''' <summary>
        ''' Begin form of the zone lookup. The zone record is obtained by passing the returned
        ''' IAsyncResult to EndQUARIRIAGetCurrentAntiPassbackZone.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetCurrentAntiPassbackZone(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetCurrentAntiPassbackZone
            Return MyBase.Channel.BeginQUARIRIAGetCurrentAntiPassbackZone(GetCurrentAntiPassbackZoneRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the reply object produced by the channel, or throws the service fault. It is the
        ''' only End method in this class with a result.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetCurrentAntiPassbackZone(ByVal result As System.IAsyncResult) As XML_CurrentAntiPassbackForCardHolder Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetCurrentAntiPassbackZone
            Return MyBase.Channel.EndQUARIRIAGetCurrentAntiPassbackZone(result)
        End Function
        
        ''' <summary>
        ''' Unpacks the lookup request from index 0 of the array built by
        ''' QUARIRIAGetCurrentAntiPassbackZoneAsync.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetCurrentAntiPassbackZone(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest = CType(inValues(0),XML_GetCurrentAntiPassbackZoneRequest)
            Return Me.BeginQUARIRIAGetCurrentAntiPassbackZone(GetCurrentAntiPassbackZoneRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the reply in a one-element array: a reply R becomes {R}, and a Nothing reply
        ''' becomes {Nothing}, still of length 1. That array becomes e.Results in the completed
        ''' step. If End throws, no array is built, e.Results is Nothing and e.Error holds the
        ''' fault.
        ''' </summary>
        Private Function OnEndQUARIRIAGetCurrentAntiPassbackZone(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As XML_CurrentAntiPassbackForCardHolder = Me.EndQUARIRIAGetCurrentAntiPassbackZone(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' The only completion handler in this class that passes e.Results on. It builds
        ''' QUARIRIAGetCurrentAntiPassbackZoneCompletedEventArgs from the whole array set up in
        ''' OnEndQUARIRIAGetCurrentAntiPassbackZone, so the reply must stay at the position where
        ''' that method puts it.
        ''' </summary>
        Private Sub OnQUARIRIAGetCurrentAntiPassbackZoneCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIAGetCurrentAntiPassbackZoneCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetCurrentAntiPassbackZoneCompleted(Me, New QUARIRIAGetCurrentAntiPassbackZoneCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shortcut with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetCurrentAntiPassbackZoneAsync(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest)
            Me.QUARIRIAGetCurrentAntiPassbackZoneAsync(GetCurrentAntiPassbackZoneRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based lookup. The zone record arrives through
        ''' QUARIRIAGetCurrentAntiPassbackZoneCompleted after the reply, on the captured context.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetCurrentAntiPassbackZoneAsync(ByVal GetCurrentAntiPassbackZoneRequest As XML_GetCurrentAntiPassbackZoneRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetCurrentAntiPassbackZoneDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetCurrentAntiPassbackZoneDelegate = AddressOf Me.OnBeginQUARIRIAGetCurrentAntiPassbackZone
            End If
            If (Me.onEndQUARIRIAGetCurrentAntiPassbackZoneDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetCurrentAntiPassbackZoneDelegate = AddressOf Me.OnEndQUARIRIAGetCurrentAntiPassbackZone
            End If
            If (Me.onQUARIRIAGetCurrentAntiPassbackZoneCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetCurrentAntiPassbackZoneCompletedDelegate = AddressOf Me.OnQUARIRIAGetCurrentAntiPassbackZoneCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetCurrentAntiPassbackZoneDelegate, New Object() {GetCurrentAntiPassbackZoneRequest}, Me.onEndQUARIRIAGetCurrentAntiPassbackZoneDelegate, Me.onQUARIRIAGetCurrentAntiPassbackZoneCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the same request type as QUARIRIASetCardHoldersAntipassbackZone. Calling the wrong
        ''' one of the two with a request built for the other is not detected here.
        ''' </summary>
        Public Sub QUARIRIASetCardHoldersAntipassbackToNeutral(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIASetCardHoldersAntipassbackToNeutral
            ' Blocking call that forwards the request unchanged. It returns nothing, so success is
            ' known only by the absence of an exception.
            MyBase.Channel.QUARIRIASetCardHoldersAntipassbackToNeutral(CardholderAntipassbackRequest)
        End Sub
        
        ''' <summary>
        ''' Begin form of the neutral reset. The returned IAsyncResult must later go to
        ''' EndQUARIRIASetCardHoldersAntipassbackToNeutral.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIASetCardHoldersAntipassbackToNeutral
            Return MyBase.Channel.BeginQUARIRIASetCardHoldersAntipassbackToNeutral(CardholderAntipassbackRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the neutral reset and throws any service fault.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIASetCardHoldersAntipassbackToNeutral
            MyBase.Channel.EndQUARIRIASetCardHoldersAntipassbackToNeutral(result)
        End Sub
        
        ''' <summary>
        ''' Same unpacking as the zone set, since both operations carry an
        ''' XML_CardholderAntipassbackRequest at index 0.
        ''' </summary>
        Private Function OnBeginQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest = CType(inValues(0),XML_CardholderAntipassbackRequest)
            Return Me.BeginQUARIRIASetCardHoldersAntipassbackToNeutral(CardholderAntipassbackRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns Nothing after End confirms the reset or throws.
        ''' </summary>
        Private Function OnEndQUARIRIASetCardHoldersAntipassbackToNeutral(ByVal result As System.IAsyncResult) As Object()
            Me.EndQUARIRIASetCardHoldersAntipassbackToNeutral(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Raises QUARIRIASetCardHoldersAntipassbackToNeutralCompleted, an event separate from the
        ''' zone set's. A handler on one does not see completions of the other, even though the two
        ''' share a request type.
        ''' </summary>
        Private Sub OnQUARIRIASetCardHoldersAntipassbackToNeutralCompleted(ByVal state As Object)
            If (Not (Me.QUARIRIASetCardHoldersAntipassbackToNeutralCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIASetCardHoldersAntipassbackToNeutralCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shortcut with userState Nothing.
        ''' </summary>
        Public Overloads Sub QUARIRIASetCardHoldersAntipassbackToNeutralAsync(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest)
            Me.QUARIRIASetCardHoldersAntipassbackToNeutralAsync(CardholderAntipassbackRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based neutral reset. On first use it fills its own delegate fields, separate from
        ''' those of the zone set.
        ''' </summary>
        Public Overloads Sub QUARIRIASetCardHoldersAntipassbackToNeutralAsync(ByVal CardholderAntipassbackRequest As XML_CardholderAntipassbackRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIASetCardHoldersAntipassbackToNeutralDelegate Is Nothing) Then
                Me.onBeginQUARIRIASetCardHoldersAntipassbackToNeutralDelegate = AddressOf Me.OnBeginQUARIRIASetCardHoldersAntipassbackToNeutral
            End If
            If (Me.onEndQUARIRIASetCardHoldersAntipassbackToNeutralDelegate Is Nothing) Then
                Me.onEndQUARIRIASetCardHoldersAntipassbackToNeutralDelegate = AddressOf Me.OnEndQUARIRIASetCardHoldersAntipassbackToNeutral
            End If
            If (Me.onQUARIRIASetCardHoldersAntipassbackToNeutralCompletedDelegate Is Nothing) Then
                Me.onQUARIRIASetCardHoldersAntipassbackToNeutralCompletedDelegate = AddressOf Me.OnQUARIRIASetCardHoldersAntipassbackToNeutralCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginQUARIRIASetCardHoldersAntipassbackToNeutralDelegate, New Object() {CardholderAntipassbackRequest}, Me.onEndQUARIRIASetCardHoldersAntipassbackToNeutralDelegate, Me.onQUARIRIASetCardHoldersAntipassbackToNeutralCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that passes the integer to the channel and returns the service's string
        ''' unchanged. No range check is made in the proxy.
        ''' </summary>
        Public Function GetData(ByVal value As Integer) As String Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.GetData
            Return MyBase.Channel.GetData(value)
        End Function
        
    End Class
    
End Namespace
