' Gives callers four ways to reach the remote activity, last-reader, card-transaction and
' door-control operations: a blocking call, a Begin/End pair, the ISMSXMLWebService interface this
' class implements, and an event-based ...Async call. The blocking and Begin/End members forward
' straight to MyBase.Channel. The event-based path builds on Begin/End by handing
' ClientBase.InvokeAsync three delegates per operation: an OnBegin function that unpacks the
' request from an object array, an OnEnd function that packs the reply into an object array, and
' an On...Completed sub that raises the matching event. The delegates are created on first use and
' cached in per-operation fields, so later calls reuse them. Option Strict On is why each
' unpacking step uses an explicit CType.
Option Strict On
Option Explicit On


Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Completion events hold no handlers until code subscribes, so a handler attached only
        ''' after the reply arrives never sees that result.
        ''' </summary>
        Public Event QUARIRIAGetDeviceStatusCompleted As System.EventHandler(Of QUARIRIAGetDeviceStatusCompletedEventArgs)
        
        Public Event QUARIRIAGetDoorStatusCompleted As System.EventHandler(Of QUARIRIAGetDoorStatusCompletedEventArgs)
        
        ''' <summary>
        ''' Uses plain AsyncCompletedEventArgs, so handlers get only Error, Cancelled and UserState
        ''' and have no reply value to read.
        ''' </summary>
        Public Event QUARIRIASetAlarmActivityCategoryCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        ''' <summary>
        ''' Unlike the Set event above, this one carries its own typed argument class rather than
        ''' plain AsyncCompletedEventArgs.
        ''' </summary>
        Public Event QUARIRIAGetAlarmActivityCategoryCompleted As System.EventHandler(Of QUARIRIAGetAlarmActivityCategoryCompletedEventArgs)
        
        ''' <summary>
        ''' Blocking call: the calling thread waits until the service replies or the call fails, and
        ''' any fault, timeout or communication exception is thrown straight to the caller with no
        ''' event raised.
        ''' </summary>
        Public Function QUARIRIAGetActivity(ByVal ActivityRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Activity() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetActivity
            ' Reading MyBase.Channel creates the underlying channel on first use, so the first
            ' call made through this client also pays the setup cost.
            Return MyBase.Channel.QUARIRIAGetActivity(ActivityRequest)
        End Function
        
        ''' <summary>
        ''' Hidden from IntelliSense under default settings because the event-based
        ''' QUARIRIAGetActivityAsync is the usual async entry point. The IAsyncResult returned here must
        ''' later go to EndQUARIRIAGetActivity.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetActivity(ByVal ActivityRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetActivity
            ' Returns as soon as the request is under way; callback runs on a thread the channel
            ' picks, and asyncState comes back as the AsyncState of the returned IAsyncResult.
            Return MyBase.Channel.BeginQUARIRIAGetActivity(ActivityRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult returned by BeginQUARIRIAGetActivity. Any failure of the remote
        ''' call is thrown here, not in Begin.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetActivity(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_Activity() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetActivity
            ' Called before the operation has finished, this blocks until it does.
            Return MyBase.Channel.EndQUARIRIAGetActivity(result)
        End Function
        
        ''' <summary>
        ''' inValues is the array built in QUARIRIAGetActivityAsync. Index 0 must stay the request, and
        ''' the cast must match the type put there.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetActivity(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' If index 0 holds some other type, CType throws InvalidCastException before the
            ' channel is asked to send anything.
            Dim ActivityRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest)
            ' Goes through the public Begin method rather than the channel, so the Begin/End style
            ' and the event-based style share one path to the service.
            Return Me.BeginQUARIRIAGetActivity(ActivityRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Runs as the end delegate of InvokeAsync once the channel signals completion, not on the
        ''' thread that started the call.
        ''' </summary>
        Private Function OnEndQUARIRIAGetActivity(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_Activity() = Me.EndQUARIRIAGetActivity(result)
            ' Wrapping keeps the reply as one element: a reply of 3 XML_Activity records gives an
            ' object array of length 1 whose element 0 is the 3-element array.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' InvokeAsync catches an exception thrown by EndQUARIRIAGetActivity and passes it in e.Error.
        ''' If nothing is subscribed to the event, a failed call is dropped without any sign.
        ''' </summary>
        Private Sub OnQUARIRIAGetActivityCompleted(ByVal state As Object)
            ' QUARIRIAGetActivityCompletedEvent is the hidden delegate field VB keeps behind the
            ' event; it is Nothing while no handler is attached, so the typed args are built only
            ' when someone listens.
            If (Not (Me.QUARIRIAGetActivityCompletedEvent) Is Nothing) Then
                ' state arrives as Object from InvokeAsync, so with Option Strict On the cast to
                ' InvokeAsyncCompletedEventArgs has to be spelled out.
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed on in that order; UserState
                ' is whatever was passed to the two-argument QUARIRIAGetActivityAsync.
                RaiseEvent QUARIRIAGetActivityCompleted(Me, New QUARIRIAGetActivityCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState, which is fine for one call at a time; overlapping calls
        ''' started this way cannot be told apart in the completion handler.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetActivityAsync(ByVal ActivityRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest)
            Me.QUARIRIAGetActivityAsync(ActivityRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through QUARIRIAGetActivityCompleted, posted
        ''' to the synchronization context that was current when this method was called, such as a
        ''' UI thread.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetActivityAsync(ByVal ActivityRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_ActivityRequest, ByVal userState As Object)
            ' The three delegates are created once and kept in fields, so repeated calls reuse
            ' them instead of allocating new ones; a concurrent first call may assign a field
            ' twice, each time with a delegate to the same method.
            If (Me.onBeginQUARIRIAGetActivityDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetActivityDelegate = AddressOf Me.OnBeginQUARIRIAGetActivity
            End If
            If (Me.onEndQUARIRIAGetActivityDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetActivityDelegate = AddressOf Me.OnEndQUARIRIAGetActivity
            End If
            If (Me.onQUARIRIAGetActivityCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetActivityCompletedDelegate = AddressOf Me.OnQUARIRIAGetActivityCompleted
            End If
            ' Argument order is begin delegate, its input array, end delegate, completion
            ' callback, userState; the element order of the input array must match the indexes
            ' read in OnBeginQUARIRIAGetActivity.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetActivityDelegate, New Object() {ActivityRequest}, Me.onEndQUARIRIAGetActivityDelegate, Me.onQUARIRIAGetActivityCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns a single record. QUARIRIAGetLastReadersUsedForCardHolder is the array-returning
        ''' variant.
        ''' </summary>
        Public Function QUARIRIAGetLastReaderUsedForCardHolder(ByVal lastReaderUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetLastReaderUsedForCardHolder
            ' A service fault or transport failure is thrown here to the caller; there is no event
            ' for the blocking form.
            Return MyBase.Channel.QUARIRIAGetLastReaderUsedForCardHolder(lastReaderUsedForCardHolderRequest)
        End Function
        
        ''' <summary>
        ''' Same contract as BeginQUARIRIAGetActivity: keep the returned IAsyncResult and pass it to
        ''' EndQUARIRIAGetLastReaderUsedForCardHolder.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetLastReaderUsedForCardHolder(ByVal lastReaderUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetLastReaderUsedForCardHolder
            Return MyBase.Channel.BeginQUARIRIAGetLastReaderUsedForCardHolder(lastReaderUsedForCardHolderRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginQUARIRIAGetLastReaderUsedForCardHolder. Remote errors are rethrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetLastReaderUsedForCardHolder(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetLastReaderUsedForCardHolder
            ' Blocks if called before the operation has finished.
            Return MyBase.Channel.EndQUARIRIAGetLastReaderUsedForCardHolder(result)
        End Function
        
        ''' <summary>
        ''' Index 0 holds the request placed there by QUARIRIAGetLastReaderUsedForCardHolderAsync.
        ''' </summary>
        Private Function OnBeginQUARIRIAGetLastReaderUsedForCardHolder(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' A Nothing request passes this cast unchanged, since CType of Nothing to a class type
            ' yields Nothing; whether it is accepted is decided further down the channel.
            Dim lastReaderUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest)
            Return Me.BeginQUARIRIAGetLastReaderUsedForCardHolder(lastReaderUsedForCardHolderRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetLastReaderUsedForCardHolder(ByVal result As System.IAsyncResult) As Object()
            ' The reply is a single object, not an array.
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder = Me.EndQUARIRIAGetLastReaderUsedForCardHolder(result)
            ' e.Results is therefore always a one-element array here; a Nothing reply still gives
            ' length 1 with a Nothing element.
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetLastReaderUsedForCardHolderCompleted(ByVal state As Object)
            ' Skips all work when no handler is attached to
            ' QUARIRIAGetLastReaderUsedForCardHolderCompleted.
            If (Not (Me.QUARIRIAGetLastReaderUsedForCardHolderCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Any Error from the remote call reaches handlers here through the typed args,
                ' together with Cancelled and UserState.
                RaiseEvent QUARIRIAGetLastReaderUsedForCardHolderCompleted(Me, New QUARIRIAGetLastReaderUsedForCardHolderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastReaderUsedForCardHolderAsync(ByVal lastReaderUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest)
            ' userState is Nothing for calls started through this overload.
            Me.QUARIRIAGetLastReaderUsedForCardHolderAsync(lastReaderUsedForCardHolderRequest, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastReaderUsedForCardHolderAsync(ByVal lastReaderUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolderRequest, ByVal userState As Object)
            ' These cached fields belong to this operation only, so starting it never touches the
            ' delegates of other operations.
            If (Me.onBeginQUARIRIAGetLastReaderUsedForCardHolderDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetLastReaderUsedForCardHolderDelegate = AddressOf Me.OnBeginQUARIRIAGetLastReaderUsedForCardHolder
            End If
            If (Me.onEndQUARIRIAGetLastReaderUsedForCardHolderDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetLastReaderUsedForCardHolderDelegate = AddressOf Me.OnEndQUARIRIAGetLastReaderUsedForCardHolder
            End If
            If (Me.onQUARIRIAGetLastReaderUsedForCardHolderCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetLastReaderUsedForCardHolderCompletedDelegate = AddressOf Me.OnQUARIRIAGetLastReaderUsedForCardHolderCompleted
            End If
            ' Input array holds just the request at index 0, matching the single read in
            ' OnBeginQUARIRIAGetLastReaderUsedForCardHolder.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetLastReaderUsedForCardHolderDelegate, New Object() {lastReaderUsedForCardHolderRequest}, Me.onEndQUARIRIAGetLastReaderUsedForCardHolderDelegate, Me.onQUARIRIAGetLastReaderUsedForCardHolderCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Array variant of the last-reader lookup: it takes
        ''' XML_LastReadersUsedForCardHolderRequest and returns an array of the same record type the
        ''' single-record call returns.
        ''' </summary>
        Public Function QUARIRIAGetLastReadersUsedForCardHolder(ByVal lastReadersUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetLastReadersUsedForCardHolder
            Return MyBase.Channel.QUARIRIAGetLastReadersUsedForCardHolder(lastReadersUsedForCardHolderRequest)
        End Function
        
        ''' <summary>
        ''' Begin half of the array variant; its IAsyncResult must go to
        ''' EndQUARIRIAGetLastReadersUsedForCardHolder, not to the single-record End method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetLastReadersUsedForCardHolder(ByVal lastReadersUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetLastReadersUsedForCardHolder
            Return MyBase.Channel.BeginQUARIRIAGetLastReadersUsedForCardHolder(lastReadersUsedForCardHolderRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetLastReadersUsedForCardHolder(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetLastReadersUsedForCardHolder
            ' Remote errors for the asynchronous array call are thrown here rather than in Begin.
            Return MyBase.Channel.EndQUARIRIAGetLastReadersUsedForCardHolder(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetLastReadersUsedForCardHolder(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Casts to the plural request type; handing it the single-record request type throws
            ' InvalidCastException.
            Dim lastReadersUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest)
            Return Me.BeginQUARIRIAGetLastReadersUsedForCardHolder(lastReadersUsedForCardHolderRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetLastReadersUsedForCardHolder(ByVal result As System.IAsyncResult) As Object()
            ' retVal is the whole record array from the service.
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReaderUsedForCardHolder() = Me.EndQUARIRIAGetLastReadersUsedForCardHolder(result)
            ' e.Results stays at length 1 whatever the record count: 0, 1 or 50 records all give
            ' one element holding the array.
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetLastReadersUsedForCardHolderCompleted(ByVal state As Object)
            ' Handlers attached after completion miss this result, since the check happens once,
            ' at completion.
            If (Not (Me.QUARIRIAGetLastReadersUsedForCardHolderCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Typed args for the array variant receive the same four values as the
                ' single-record event.
                RaiseEvent QUARIRIAGetLastReadersUsedForCardHolderCompleted(Me, New QUARIRIAGetLastReadersUsedForCardHolderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastReadersUsedForCardHolderAsync(ByVal lastReadersUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest)
            ' Nothing becomes the userState for this call.
            Me.QUARIRIAGetLastReadersUsedForCardHolderAsync(lastReadersUsedForCardHolderRequest, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastReadersUsedForCardHolderAsync(ByVal lastReadersUsedForCardHolderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastReadersUsedForCardHolderRequest, ByVal userState As Object)
            ' First use of this operation creates its three delegates; later calls go straight to
            ' InvokeAsync.
            If (Me.onBeginQUARIRIAGetLastReadersUsedForCardHolderDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetLastReadersUsedForCardHolderDelegate = AddressOf Me.OnBeginQUARIRIAGetLastReadersUsedForCardHolder
            End If
            If (Me.onEndQUARIRIAGetLastReadersUsedForCardHolderDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetLastReadersUsedForCardHolderDelegate = AddressOf Me.OnEndQUARIRIAGetLastReadersUsedForCardHolder
            End If
            If (Me.onQUARIRIAGetLastReadersUsedForCardHolderCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetLastReadersUsedForCardHolderCompletedDelegate = AddressOf Me.OnQUARIRIAGetLastReadersUsedForCardHolderCompleted
            End If
            ' Starts the array lookup; the outcome comes only through
            ' QUARIRIAGetLastReadersUsedForCardHolderCompleted.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetLastReadersUsedForCardHolderDelegate, New Object() {lastReadersUsedForCardHolderRequest}, Me.onEndQUARIRIAGetLastReadersUsedForCardHolderDelegate, Me.onQUARIRIAGetLastReadersUsedForCardHolderCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Looks up XML_CardTransaction records for one reader; the reader-group call below returns
        ''' the same record type, so code handling the results can serve both.
        ''' </summary>
        Public Function QUARIRIAGetLastCardTransactionsForAReader(ByVal lastCardTransactionsForAReaderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetLastCardTransactionsForAReader
            ' Blocks the caller until the transaction array or an exception comes back.
            Return MyBase.Channel.QUARIRIAGetLastCardTransactionsForAReader(lastCardTransactionsForAReaderRequest)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetLastCardTransactionsForAReader(ByVal lastCardTransactionsForAReaderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetLastCardTransactionsForAReader
            ' Completion is reported through callback and the returned IAsyncResult, which must
            ' later go to EndQUARIRIAGetLastCardTransactionsForAReader.
            Return MyBase.Channel.BeginQUARIRIAGetLastCardTransactionsForAReader(lastCardTransactionsForAReaderRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetLastCardTransactionsForAReader(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetLastCardTransactionsForAReader
            ' Failures of the asynchronous reader lookup surface here.
            Return MyBase.Channel.EndQUARIRIAGetLastCardTransactionsForAReader(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetLastCardTransactionsForAReader(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 must hold an XML_LastCardTransactionsForAReaderRequest, as
            ' QUARIRIAGetLastCardTransactionsForAReaderAsync puts there.
            Dim lastCardTransactionsForAReaderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest)
            Return Me.BeginQUARIRIAGetLastCardTransactionsForAReader(lastCardTransactionsForAReaderRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetLastCardTransactionsForAReader(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() = Me.EndQUARIRIAGetLastCardTransactionsForAReader(result)
            ' The transaction array is wrapped as the single element of the result array.
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetLastCardTransactionsForAReaderCompleted(ByVal state As Object)
            ' Event args are built only when a handler is attached.
            If (Not (Me.QUARIRIAGetLastCardTransactionsForAReaderCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Passes the wrapped result array on as Results, together with Error, Cancelled
                ' and UserState.
                RaiseEvent QUARIRIAGetLastCardTransactionsForAReaderCompleted(Me, New QUARIRIAGetLastCardTransactionsForAReaderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastCardTransactionsForAReaderAsync(ByVal lastCardTransactionsForAReaderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest)
            ' Overlapping calls started through this overload share a Nothing userState and cannot
            ' be told apart.
            Me.QUARIRIAGetLastCardTransactionsForAReaderAsync(lastCardTransactionsForAReaderRequest, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastCardTransactionsForAReaderAsync(ByVal lastCardTransactionsForAReaderRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderRequest, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderDelegate = AddressOf Me.OnBeginQUARIRIAGetLastCardTransactionsForAReader
            End If
            If (Me.onEndQUARIRIAGetLastCardTransactionsForAReaderDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetLastCardTransactionsForAReaderDelegate = AddressOf Me.OnEndQUARIRIAGetLastCardTransactionsForAReader
            End If
            If (Me.onQUARIRIAGetLastCardTransactionsForAReaderCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetLastCardTransactionsForAReaderCompletedDelegate = AddressOf Me.OnQUARIRIAGetLastCardTransactionsForAReaderCompleted
            End If
            ' Hands the cached delegates and the one-element input array to InvokeAsync, which
            ' drives begin, end and completion in that order.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderDelegate, New Object() {lastCardTransactionsForAReaderRequest}, Me.onEndQUARIRIAGetLastCardTransactionsForAReaderDelegate, Me.onQUARIRIAGetLastCardTransactionsForAReaderCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Group variant: same XML_CardTransaction reply type as the single-reader call, but a
        ''' different request type.
        ''' </summary>
        Public Function QUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal lastCardTransactionsForAReaderGroupRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIAGetLastCardTransactionsForAReaderGroup
            Return MyBase.Channel.QUARIRIAGetLastCardTransactionsForAReaderGroup(lastCardTransactionsForAReaderGroupRequest)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal lastCardTransactionsForAReaderGroupRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIAGetLastCardTransactionsForAReaderGroup
            ' Begin half of the group lookup; pair its IAsyncResult with
            ' EndQUARIRIAGetLastCardTransactionsForAReaderGroup.
            Return MyBase.Channel.BeginQUARIRIAGetLastCardTransactionsForAReaderGroup(lastCardTransactionsForAReaderGroupRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal result As System.IAsyncResult) As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIAGetLastCardTransactionsForAReaderGroup
            ' Remote errors for the asynchronous group lookup are thrown here.
            Return MyBase.Channel.EndQUARIRIAGetLastCardTransactionsForAReaderGroup(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Passing the single-reader request type here would fail this cast, since the two
            ' request types differ.
            Dim lastCardTransactionsForAReaderGroupRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest)
            Return Me.BeginQUARIRIAGetLastCardTransactionsForAReaderGroup(lastCardTransactionsForAReaderGroupRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetLastCardTransactionsForAReaderGroup(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As SMS_Xml_Proxy.SMSXmlWebService8.XML_CardTransaction() = Me.EndQUARIRIAGetLastCardTransactionsForAReaderGroup(result)
            ' Same one-element wrapping as the single-reader method, so e.Results has length 1
            ' however many transactions came back.
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetLastCardTransactionsForAReaderGroupCompleted(ByVal state As Object)
            ' No handler attached means the completion is dropped after InvokeAsync finishes.
            If (Not (Me.QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' The typed args receive the wrapped result array along with Error, Cancelled and
                ' UserState.
                RaiseEvent QUARIRIAGetLastCardTransactionsForAReaderGroupCompleted(Me, New QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastCardTransactionsForAReaderGroupAsync(ByVal lastCardTransactionsForAReaderGroupRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest)
            ' Starts the group lookup with Nothing as userState.
            Me.QUARIRIAGetLastCardTransactionsForAReaderGroupAsync(lastCardTransactionsForAReaderGroupRequest, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetLastCardTransactionsForAReaderGroupAsync(ByVal lastCardTransactionsForAReaderGroupRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_LastCardTransactionsForAReaderGroupRequest, ByVal userState As Object)
            ' Caches the three delegates for the group lookup on first use.
            If (Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate = AddressOf Me.OnBeginQUARIRIAGetLastCardTransactionsForAReaderGroup
            End If
            If (Me.onEndQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate = AddressOf Me.OnEndQUARIRIAGetLastCardTransactionsForAReaderGroup
            End If
            If (Me.onQUARIRIAGetLastCardTransactionsForAReaderGroupCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetLastCardTransactionsForAReaderGroupCompletedDelegate = AddressOf Me.OnQUARIRIAGetLastCardTransactionsForAReaderGroupCompleted
            End If
            ' Returns at once; results arrive through
            ' QUARIRIAGetLastCardTransactionsForAReaderGroupCompleted on the context captured
            ' here.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate, New Object() {lastCardTransactionsForAReaderGroupRequest}, Me.onEndQUARIRIAGetLastCardTransactionsForAReaderGroupDelegate, Me.onQUARIRIAGetLastCardTransactionsForAReaderGroupCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns no value, so success is signaled only by the absence of an exception.
        ''' </summary>
        Public Sub QUARIRIASendPCDoorControlAccessCommand(ByVal PCDoorControlRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_PCDoorControlRequest) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.QUARIRIASendPCDoorControlAccessCommand
            ' Faults or transport errors from sending the door command propagate from this line to
            ' the caller.
            MyBase.Channel.QUARIRIASendPCDoorControlAccessCommand(PCDoorControlRequest)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIASendPCDoorControlAccessCommand(ByVal PCDoorControlRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_PCDoorControlRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.BeginQUARIRIASendPCDoorControlAccessCommand
            ' Returns right after the command is started; whether it succeeded is known only after
            ' the End call.
            Return MyBase.Channel.BeginQUARIRIASendPCDoorControlAccessCommand(PCDoorControlRequest, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginQUARIRIASendPCDoorControlAccessCommand. This is where
        ''' a failed door command is thrown for Begin/End callers.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndQUARIRIASendPCDoorControlAccessCommand(ByVal result As System.IAsyncResult) Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService.EndQUARIRIASendPCDoorControlAccessCommand
            MyBase.Channel.EndQUARIRIASendPCDoorControlAccessCommand(result)
        End Sub
        
        Private Function OnBeginQUARIRIASendPCDoorControlAccessCommand(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 must hold an XML_PCDoorControlRequest.
            Dim PCDoorControlRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_PCDoorControlRequest = CType(inValues(0),SMS_Xml_Proxy.SMSXmlWebService8.XML_PCDoorControlRequest)
            Return Me.BeginQUARIRIASendPCDoorControlAccessCommand(PCDoorControlRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIASendPCDoorControlAccessCommand(ByVal result As System.IAsyncResult) As Object()
            ' Called only for its effect and any exception; a failure thrown here becomes the
            ' Error of the completion event.
            Me.EndQUARIRIASendPCDoorControlAccessCommand(result)
            ' Nothing is returned because there is no reply value; the Results of the completion
            ' args is never read, since the completion handler builds plain
            ' AsyncCompletedEventArgs.
            Return Nothing
        End Function
        
        Private Sub OnQUARIRIASendPCDoorControlAccessCommandCompleted(ByVal state As Object)
            ' Handlers attached to QUARIRIASendPCDoorControlAccessCommandCompleted are the only
            ' way an event-based caller learns whether the door command failed.
            If (Not (Me.QUARIRIASendPCDoorControlAccessCommandCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Only Error, Cancelled and UserState are passed on, so handlers learn whether the
                ' command failed but get no data back.
                RaiseEvent QUARIRIASendPCDoorControlAccessCommandCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the two-argument overload with Nothing as userState, so concurrent door
        ''' commands started this way cannot be told apart in the completion handler.
        ''' </summary>
        Public Overloads Sub QUARIRIASendPCDoorControlAccessCommandAsync(ByVal PCDoorControlRequest As SMS_Xml_Proxy.SMSXmlWebService8.XML_PCDoorControlRequest)
            Me.QUARIRIASendPCDoorControlAccessCommandAsync(PCDoorControlRequest, Nothing)
        End Sub
        
    End Class
    
End Namespace
