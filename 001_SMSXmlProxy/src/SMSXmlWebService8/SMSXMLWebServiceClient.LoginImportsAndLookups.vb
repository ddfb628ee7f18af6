' Wraps a WCF service contract on the client side: every operation here forwards to the channel
' that ClientBase opens, and most are offered in three forms. The synchronous form waits for the
' reply, and the Begin/End pair follows the IAsyncResult pattern and returns at once. The XxxAsync
' form hands three private helpers to ClientBase.InvokeAsync and reports the outcome through an
' XxxCompleted event. Along that path, XxxAsync packs the arguments into an Object array, and
' OnBeginXxx unpacks them by position and calls BeginXxx. OnEndXxx then calls EndXxx and wraps the
' return value in a one-element array, and OnXxxCompleted turns the base class's completion
' arguments into the operation's own event arguments. The delegate fields given to InvokeAsync are
' filled on first use and then reused by later calls on the same client instance.
Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' The Advanced setting hides this method from editor member lists unless advanced members
        ''' are shown, which points callers toward GetDataAsync, but the method stays public and
        ''' callable. It returns as soon as the request has started. The IAsyncResult it returns
        ''' must later be passed to EndGetData to get the string.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetData(ByVal value As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginGetData
            ' The callback and asyncState go to the channel untouched. asyncState is what the
            ' returned IAsyncResult exposes as AsyncState, and the callback runs once the reply or
            ' a failure has arrived.
            Return MyBase.Channel.BeginGetData(value, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetData(ByVal result As System.IAsyncResult) As String Implements ISMSXMLWebService.EndGetData
            ' Under the IAsyncResult pattern, calling this before the operation has finished makes
            ' the caller wait for it. A fault or communication failure from the call is thrown
            ' here, not from BeginGetData, so pass the same IAsyncResult that BeginGetData
            ' returned.
            Return MyBase.Channel.EndGetData(result)
        End Function
        
        ''' <summary>
        ''' Has the begin-delegate shape that ClientBase.InvokeAsync calls. inValues is the Object
        ''' array that GetDataAsync packed, while callback and asyncState are supplied by
        ''' InvokeAsync itself for its own completion tracking, not by the caller of GetDataAsync.
        ''' </summary>
        Private Function OnBeginGetData(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Unboxes position 0 of the array. GetDataAsync(42) packs {42}, so value becomes 42
            ' here. If position 0 held Nothing, CType would yield 0 instead of failing.
            Dim value As Integer = CType(inValues(0),Integer)
            ' Goes through the public BeginGetData, so the event-based path and the Begin/End path
            ' share one channel call, and a change there affects both.
            Return Me.BeginGetData(value, callback, asyncState)
        End Function
        
        Private Function OnEndGetData(ByVal result As System.IAsyncResult) As Object()
            ' An exception thrown by EndGetData leaves this method. InvokeAsync catches it and
            ' passes it to the completion callback, where it becomes e.Error instead of reaching
            ' the code that called GetDataAsync.
            Dim retVal As String = Me.EndGetData(result)
            ' The string is wrapped as the single element at position 0. That array is what later
            ' appears as e.Results in OnGetDataCompleted.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs as the completion callback. InvokeAsync posts it through the synchronization
        ''' context captured when the call started. So when GetDataAsync is called on a Windows
        ''' Forms UI thread, GetDataCompleted handlers run on that same thread and can update
        ''' controls directly.
        ''' </summary>
        Private Sub OnGetDataCompleted(ByVal state As Object)
            ' GetDataCompletedEvent is the hidden delegate field that Visual Basic declares for
            ' the GetDataCompleted event. It is Nothing while no handler is attached, and in that
            ' case the result and any error are dropped without notice.
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                ' The cast relies on state being the InvokeAsyncCompletedEventArgs that ClientBase
                ' builds from the end-delegate array, the caught exception, the cancel flag and
                ' userState. Any other object arriving here would throw InvalidCastException.
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Copies Results, Error, Cancelled and UserState, in that order, into the
                ' operation's own event arguments, and raises the event with this client as
                ' sender.
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState, so the GetDataCompleted event for this call carries no
        ''' token to tell it apart from other calls still pending.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal value As Integer)
            Me.GetDataAsync(value, Nothing)
        End Sub
        
        Public Overloads Sub GetDataAsync(ByVal value As Integer, ByVal userState As Object)
            ' The three delegates are created on the first call and kept in fields. Later calls on
            ' the same client reuse them instead of allocating new delegates bound to Me.
            If (Me.onBeginGetDataDelegate Is Nothing) Then
                Me.onBeginGetDataDelegate = AddressOf Me.OnBeginGetData
            End If
            If (Me.onEndGetDataDelegate Is Nothing) Then
                Me.onEndGetDataDelegate = AddressOf Me.OnEndGetData
            End If
            If (Me.onGetDataCompletedDelegate Is Nothing) Then
                Me.onGetDataCompletedDelegate = AddressOf Me.OnGetDataCompleted
            End If
            ' The value is boxed into a one-element array whose position must match the
            ' inValues(0) read in OnBeginGetData, so adding a parameter means changing both sides
            ' in the same order. The method returns before the service replies, and the answer
            ' comes through GetDataCompleted.
            MyBase.InvokeAsync(Me.onBeginGetDataDelegate, New Object() {value}, Me.onEndGetDataDelegate, Me.onGetDataCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocks the calling thread until the service replies. Called from a form's UI thread, the
        ''' window stops responding for that time; QUARIRIALoginAsync or the Begin/End pair avoid
        ''' that.
        ''' </summary>
        Public Function QUARIRIALogin() As Boolean Implements ISMSXMLWebService.QUARIRIALogin
            ' Forwards to the channel and returns the service's Boolean as it is. A fault or
            ' communication failure is thrown to the caller, not turned into False.
            Return MyBase.Channel.QUARIRIALogin
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIALogin(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIALogin
            ' Login sends no data, so the channel receives just the callback and the state.
            Return MyBase.Channel.BeginQUARIRIALogin(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIALogin(ByVal result As System.IAsyncResult) As Boolean Implements ISMSXMLWebService.EndQUARIRIALogin
            ' Returns the Boolean reply for the IAsyncResult from BeginQUARIRIALogin, waiting
            ' first if the call is still running, and throws here if the call failed.
            Return MyBase.Channel.EndQUARIRIALogin(result)
        End Function
        
        Private Function OnBeginQUARIRIALogin(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback and asyncState are the ones InvokeAsync supplies for its own bookkeeping.
            ' The userState given to QUARIRIALoginAsync is kept separately by InvokeAsync and
            ' comes back as e.UserState.
            Return Me.BeginQUARIRIALogin(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIALogin(ByVal result As System.IAsyncResult) As Object()
            ' A reply of True is boxed and stored at position 0, so the event arguments receive an
            ' array holding one boxed Boolean.
            Dim retVal As Boolean = Me.EndQUARIRIALogin(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIALoginCompleted(ByVal state As Object)
            ' With no QUARIRIALoginCompleted handler attached, the login result is discarded, and
            ' a login call that failed leaves no trace either.
            If (Not (Me.QUARIRIALoginCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' When the call failed, Error carries the exception that EndQUARIRIALogin threw.
                ' Handlers should check Error and Cancelled before reading the result.
                RaiseEvent QUARIRIALoginCompleted(Me, New QUARIRIALoginCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIALoginAsync()
            Me.QUARIRIALoginAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Every call starts an independent request. Calling this twice before the first completes
        ''' raises QUARIRIALoginCompleted twice, and userState is the only way to match each event to
        ''' its call.
        ''' </summary>
        Public Overloads Sub QUARIRIALoginAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIALoginDelegate Is Nothing) Then
                Me.onBeginQUARIRIALoginDelegate = AddressOf Me.OnBeginQUARIRIALogin
            End If
            If (Me.onEndQUARIRIALoginDelegate Is Nothing) Then
                Me.onEndQUARIRIALoginDelegate = AddressOf Me.OnEndQUARIRIALogin
            End If
            If (Me.onQUARIRIALoginCompletedDelegate Is Nothing) Then
                Me.onQUARIRIALoginCompletedDelegate = AddressOf Me.OnQUARIRIALoginCompleted
            End If
            ' Login takes no arguments, so Nothing is passed as the input array.
            ' OnBeginQUARIRIALogin never reads inValues, and it must not start indexing it without
            ' this line packing an array.
            MyBase.InvokeAsync(Me.onBeginQUARIRIALoginDelegate, Nothing, Me.onEndQUARIRIALoginDelegate, Me.onQUARIRIALoginCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns a single XML_SystemParameters object, not an array,
        ''' straight from the channel.
        ''' </summary>
        Public Function QUARIRIAGetSystemParameters() As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_SystemParameters Implements ISMSXMLWebService.QUARIRIAGetSystemParameters
            Return MyBase.Channel.QUARIRIAGetSystemParameters
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetSystemParameters(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetSystemParameters
            Return MyBase.Channel.BeginQUARIRIAGetSystemParameters(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetSystemParameters(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_SystemParameters Implements ISMSXMLWebService.EndQUARIRIAGetSystemParameters
            ' Follows the same waiting and exception rules as the other End methods. The object
            ' returned is the one the channel produced from the reply.
            Return MyBase.Channel.EndQUARIRIAGetSystemParameters(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetSystemParameters(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues is ignored, which matches the Nothing that QUARIRIAGetSystemParametersAsync
            ' passes to InvokeAsync as the input array.
            Return Me.BeginQUARIRIAGetSystemParameters(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetSystemParameters(ByVal result As System.IAsyncResult) As Object()
            ' The parameters object is stored by reference as the sole array element. A Nothing
            ' reply gives a one-element array holding Nothing, not an empty array.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_SystemParameters = Me.EndQUARIRIAGetSystemParameters(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetSystemParametersCompleted(ByVal state As Object)
            ' Skipped when no QUARIRIAGetSystemParametersCompleted handler is attached, so the
            ' fetched parameters are lost.
            If (Not (Me.QUARIRIAGetSystemParametersCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetSystemParametersCompleted(Me, New QUARIRIAGetSystemParametersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetSystemParametersAsync()
            Me.QUARIRIAGetSystemParametersAsync(Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetSystemParametersAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetSystemParametersDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetSystemParametersDelegate = AddressOf Me.OnBeginQUARIRIAGetSystemParameters
            End If
            If (Me.onEndQUARIRIAGetSystemParametersDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetSystemParametersDelegate = AddressOf Me.OnEndQUARIRIAGetSystemParameters
            End If
            If (Me.onQUARIRIAGetSystemParametersCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetSystemParametersCompletedDelegate = AddressOf Me.OnQUARIRIAGetSystemParametersCompleted
            End If
            ' No input array is packed because the operation has no arguments, and the three
            ' delegate fields used here were filled just above on first use.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetSystemParametersDelegate, Nothing, Me.onEndQUARIRIAGetSystemParametersDelegate, Me.onQUARIRIAGetSystemParametersCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns the import record requests as one array taken directly from the channel. Whether
        ''' an empty set arrives as an empty array or as Nothing depends on the reply, so callers
        ''' should handle both.
        ''' </summary>
        Public Function QUARIRIAGetImportRecordRequests() As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportRecordRequest() Implements ISMSXMLWebService.QUARIRIAGetImportRecordRequests
            Return MyBase.Channel.QUARIRIAGetImportRecordRequests
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetImportRecordRequests(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetImportRecordRequests
            ' Starts the request without arguments, and the array arrives later through
            ' EndQUARIRIAGetImportRecordRequests.
            Return MyBase.Channel.BeginQUARIRIAGetImportRecordRequests(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetImportRecordRequests(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportRecordRequest() Implements ISMSXMLWebService.EndQUARIRIAGetImportRecordRequests
            Return MyBase.Channel.EndQUARIRIAGetImportRecordRequests(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetImportRecordRequests(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetImportRecordRequests(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetImportRecordRequests(ByVal result As System.IAsyncResult) As Object()
            ' The array is not spread into the result. If the service returns three requests, the
            ' result array has one element, and that element is the three-element array.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportRecordRequest() = Me.EndQUARIRIAGetImportRecordRequests(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetImportRecordRequestsCompleted(ByVal state As Object)
            ' With no QUARIRIAGetImportRecordRequestsCompleted handler, the requests fetched by
            ' the call are discarded.
            If (Not (Me.QUARIRIAGetImportRecordRequestsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetImportRecordRequestsCompleted(Me, New QUARIRIAGetImportRecordRequestsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetImportRecordRequestsAsync()
            Me.QUARIRIAGetImportRecordRequestsAsync(Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetImportRecordRequestsAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetImportRecordRequestsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetImportRecordRequestsDelegate = AddressOf Me.OnBeginQUARIRIAGetImportRecordRequests
            End If
            If (Me.onEndQUARIRIAGetImportRecordRequestsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetImportRecordRequestsDelegate = AddressOf Me.OnEndQUARIRIAGetImportRecordRequests
            End If
            If (Me.onQUARIRIAGetImportRecordRequestsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetImportRecordRequestsCompletedDelegate = AddressOf Me.OnQUARIRIAGetImportRecordRequestsCompleted
            End If
            ' Parameterless, so Nothing goes as the input array;
            ' OnBeginQUARIRIAGetImportRecordRequests ignores it.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetImportRecordRequestsDelegate, Nothing, Me.onEndQUARIRIAGetImportRecordRequestsDelegate, Me.onQUARIRIAGetImportRecordRequestsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends a status document and gets one of the same type back. The returned document is
        ''' built by the channel from the service's reply, not the argument updated in place, so
        ''' read the result instead of the object passed in.
        ''' </summary>
        Public Function QUARIRIAGetImportCardHolderDataStatus(ByVal importCardHolderStatusDoc As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument Implements ISMSXMLWebService.QUARIRIAGetImportCardHolderDataStatus
            Return MyBase.Channel.QUARIRIAGetImportCardHolderDataStatus(importCardHolderStatusDoc)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetImportCardHolderDataStatus(ByVal importCardHolderStatusDoc As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetImportCardHolderDataStatus
            ' Passes the document to the channel together with the callback and state, and returns
            ' without waiting for the reply.
            Return MyBase.Channel.BeginQUARIRIAGetImportCardHolderDataStatus(importCardHolderStatusDoc, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetImportCardHolderDataStatus(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument Implements ISMSXMLWebService.EndQUARIRIAGetImportCardHolderDataStatus
            ' Returns the status document for the IAsyncResult from
            ' BeginQUARIRIAGetImportCardHolderDataStatus, or throws the call's failure.
            Return MyBase.Channel.EndQUARIRIAGetImportCardHolderDataStatus(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetImportCardHolderDataStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reads the document from position 0 of the array packed in
            ' QUARIRIAGetImportCardHolderDataStatusAsync. A Nothing document stays Nothing after
            ' the CType.
            Dim importCardHolderStatusDoc As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument = CType(inValues(0),Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument)
            Return Me.BeginQUARIRIAGetImportCardHolderDataStatus(importCardHolderStatusDoc, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetImportCardHolderDataStatus(ByVal result As System.IAsyncResult) As Object()
            ' The returned status document becomes element 0 of the array that InvokeAsync hands
            ' to the completion callback.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument = Me.EndQUARIRIAGetImportCardHolderDataStatus(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetImportCardHolderDataStatusCompleted(ByVal state As Object)
            ' When no QUARIRIAGetImportCardHolderDataStatusCompleted handler is attached, the
            ' returned status is not delivered anywhere.
            If (Not (Me.QUARIRIAGetImportCardHolderDataStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetImportCardHolderDataStatusCompleted(Me, New QUARIRIAGetImportCardHolderDataStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With no userState, overlapping status queries raise
        ''' QUARIRIAGetImportCardHolderDataStatusCompleted events that carry no token to tell them
        ''' apart.
        ''' </summary>
        Public Overloads Sub QUARIRIAGetImportCardHolderDataStatusAsync(ByVal importCardHolderStatusDoc As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument)
            Me.QUARIRIAGetImportCardHolderDataStatusAsync(importCardHolderStatusDoc, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetImportCardHolderDataStatusAsync(ByVal importCardHolderStatusDoc As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument, ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetImportCardHolderDataStatusDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetImportCardHolderDataStatusDelegate = AddressOf Me.OnBeginQUARIRIAGetImportCardHolderDataStatus
            End If
            If (Me.onEndQUARIRIAGetImportCardHolderDataStatusDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetImportCardHolderDataStatusDelegate = AddressOf Me.OnEndQUARIRIAGetImportCardHolderDataStatus
            End If
            If (Me.onQUARIRIAGetImportCardHolderDataStatusCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetImportCardHolderDataStatusCompletedDelegate = AddressOf Me.OnQUARIRIAGetImportCardHolderDataStatusCompleted
            End If
            ' Input array order must match the unpacking in
            ' OnBeginQUARIRIAGetImportCardHolderDataStatus.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetImportCardHolderDataStatusDelegate, New Object() {importCardHolderStatusDoc}, Me.onEndQUARIRIAGetImportCardHolderDataStatusDelegate, Me.onQUARIRIAGetImportCardHolderDataStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes a cardholder document but returns a status document of the same type that
        ''' QUARIRIAGetImportCardHolderDataStatus takes and returns.
        ''' </summary>
        Public Function QUARIRIAImportCardHolderData(ByVal importCardHolder As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument Implements ISMSXMLWebService.QUARIRIAImportCardHolderData
            ' Forwards the cardholder document and returns the status document that the service's
            ' reply produces, holding the calling thread until that reply arrives.
            Return MyBase.Channel.QUARIRIAImportCardHolderData(importCardHolder)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAImportCardHolderData(ByVal importCardHolder As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAImportCardHolderData
            ' Starts the import without waiting, and the status document comes back through
            ' EndQUARIRIAImportCardHolderData.
            Return MyBase.Channel.BeginQUARIRIAImportCardHolderData(importCardHolder, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAImportCardHolderData(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument Implements ISMSXMLWebService.EndQUARIRIAImportCardHolderData
            ' Waits for the import call to finish if needed, then returns its status document or
            ' throws its failure.
            Return MyBase.Channel.EndQUARIRIAImportCardHolderData(result)
        End Function
        
        Private Function OnBeginQUARIRIAImportCardHolderData(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' CType on Nothing yields Nothing for this reference type, so a Nothing document
            ' reaches BeginQUARIRIAImportCardHolderData unchanged.
            Dim importCardHolder As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument = CType(inValues(0),Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument)
            Return Me.BeginQUARIRIAImportCardHolderData(importCardHolder, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAImportCardHolderData(ByVal result As System.IAsyncResult) As Object()
            ' The status document becomes the single element of the array passed on to the
            ' completion callback.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderStatusDocument = Me.EndQUARIRIAImportCardHolderData(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAImportCardHolderDataCompleted(ByVal state As Object)
            ' With no QUARIRIAImportCardHolderDataCompleted handler, the status of the import is
            ' lost, even though the import request itself was already sent.
            If (Not (Me.QUARIRIAImportCardHolderDataCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAImportCardHolderDataCompleted(Me, New QUARIRIAImportCardHolderDataCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Without userState, overlapping imports raise indistinguishable
        ''' QUARIRIAImportCardHolderDataCompleted events.
        ''' </summary>
        Public Overloads Sub QUARIRIAImportCardHolderDataAsync(ByVal importCardHolder As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument)
            Me.QUARIRIAImportCardHolderDataAsync(importCardHolder, Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAImportCardHolderDataAsync(ByVal importCardHolder As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_ImportDataCardHolderDocument, ByVal userState As Object)
            If (Me.onBeginQUARIRIAImportCardHolderDataDelegate Is Nothing) Then
                Me.onBeginQUARIRIAImportCardHolderDataDelegate = AddressOf Me.OnBeginQUARIRIAImportCardHolderData
            End If
            If (Me.onEndQUARIRIAImportCardHolderDataDelegate Is Nothing) Then
                Me.onEndQUARIRIAImportCardHolderDataDelegate = AddressOf Me.OnEndQUARIRIAImportCardHolderData
            End If
            If (Me.onQUARIRIAImportCardHolderDataCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAImportCardHolderDataCompletedDelegate = AddressOf Me.OnQUARIRIAImportCardHolderDataCompleted
            End If
            ' The document travels in position 0 of the input array and is read back from there by
            ' OnBeginQUARIRIAImportCardHolderData. Keep both sides in step if the signature
            ' changes.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAImportCardHolderDataDelegate, New Object() {importCardHolder}, Me.onEndQUARIRIAImportCardHolderDataDelegate, Me.onQUARIRIAImportCardHolderDataCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the access groups as an array directly from the channel.
        ''' </summary>
        Public Function QUARIRIAGetAccessGroups() As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_AccessGroup() Implements ISMSXMLWebService.QUARIRIAGetAccessGroups
            Return MyBase.Channel.QUARIRIAGetAccessGroups
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetAccessGroups(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetAccessGroups
            Return MyBase.Channel.BeginQUARIRIAGetAccessGroups(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetAccessGroups(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_AccessGroup() Implements ISMSXMLWebService.EndQUARIRIAGetAccessGroups
            ' Returns the access group array for the IAsyncResult from
            ' BeginQUARIRIAGetAccessGroups, or throws the call's failure.
            Return MyBase.Channel.EndQUARIRIAGetAccessGroups(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetAccessGroups(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetAccessGroups(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetAccessGroups(ByVal result As System.IAsyncResult) As Object()
            ' As with the other list operations, the array stays intact as the one element of the
            ' result array rather than being spread out.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_AccessGroup() = Me.EndQUARIRIAGetAccessGroups(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetAccessGroupsCompleted(ByVal state As Object)
            ' The access groups reach callers only when a QUARIRIAGetAccessGroupsCompleted handler
            ' is attached at the time the call completes.
            If (Not (Me.QUARIRIAGetAccessGroupsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetAccessGroupsCompleted(Me, New QUARIRIAGetAccessGroupsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetAccessGroupsAsync()
            Me.QUARIRIAGetAccessGroupsAsync(Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetAccessGroupsAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetAccessGroupsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetAccessGroupsDelegate = AddressOf Me.OnBeginQUARIRIAGetAccessGroups
            End If
            If (Me.onEndQUARIRIAGetAccessGroupsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetAccessGroupsDelegate = AddressOf Me.OnEndQUARIRIAGetAccessGroups
            End If
            If (Me.onQUARIRIAGetAccessGroupsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetAccessGroupsCompletedDelegate = AddressOf Me.OnQUARIRIAGetAccessGroupsCompleted
            End If
            ' Passes Nothing as the input array because OnBeginQUARIRIAGetAccessGroups reads no
            ' arguments.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetAccessGroupsDelegate, Nothing, Me.onEndQUARIRIAGetAccessGroupsDelegate, Me.onQUARIRIAGetAccessGroupsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the time codes as an array of XML_TimeCode straight from
        ''' the channel.
        ''' </summary>
        Public Function QUARIRIAGetTimeCodes() As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_TimeCode() Implements ISMSXMLWebService.QUARIRIAGetTimeCodes
            Return MyBase.Channel.QUARIRIAGetTimeCodes
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetTimeCodes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetTimeCodes
            Return MyBase.Channel.BeginQUARIRIAGetTimeCodes(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetTimeCodes(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_TimeCode() Implements ISMSXMLWebService.EndQUARIRIAGetTimeCodes
            ' Returns the time code array for the matching IAsyncResult, waiting first if the call
            ' is still running.
            Return MyBase.Channel.EndQUARIRIAGetTimeCodes(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetTimeCodes(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetTimeCodes(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetTimeCodes(ByVal result As System.IAsyncResult) As Object()
            ' A reply of five time codes gives a result array of length one whose element is the
            ' five-element array.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_TimeCode() = Me.EndQUARIRIAGetTimeCodes(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetTimeCodesCompleted(ByVal state As Object)
            ' If no QUARIRIAGetTimeCodesCompleted handler is attached, the time codes are
            ' discarded.
            If (Not (Me.QUARIRIAGetTimeCodesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetTimeCodesCompleted(Me, New QUARIRIAGetTimeCodesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetTimeCodesAsync()
            Me.QUARIRIAGetTimeCodesAsync(Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetTimeCodesAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetTimeCodesDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetTimeCodesDelegate = AddressOf Me.OnBeginQUARIRIAGetTimeCodes
            End If
            If (Me.onEndQUARIRIAGetTimeCodesDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetTimeCodesDelegate = AddressOf Me.OnEndQUARIRIAGetTimeCodes
            End If
            If (Me.onQUARIRIAGetTimeCodesCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetTimeCodesCompletedDelegate = AddressOf Me.OnQUARIRIAGetTimeCodesCompleted
            End If
            ' The three time-code delegates are passed in the order begin, end, completed, and
            ' userState travels alongside them to the event.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetTimeCodesDelegate, Nothing, Me.onEndQUARIRIAGetTimeCodesDelegate, Me.onQUARIRIAGetTimeCodesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the badge formats as an array of XML_BadgeFormat straight
        ''' from the channel.
        ''' </summary>
        Public Function QUARIRIAGetBadgeFormats() As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_BadgeFormat() Implements ISMSXMLWebService.QUARIRIAGetBadgeFormats
            Return MyBase.Channel.QUARIRIAGetBadgeFormats
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetBadgeFormats(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetBadgeFormats
            Return MyBase.Channel.BeginQUARIRIAGetBadgeFormats(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetBadgeFormats(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_BadgeFormat() Implements ISMSXMLWebService.EndQUARIRIAGetBadgeFormats
            ' Returns the badge format array for the IAsyncResult from
            ' BeginQUARIRIAGetBadgeFormats, or throws the call's failure.
            Return MyBase.Channel.EndQUARIRIAGetBadgeFormats(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetBadgeFormats(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginQUARIRIAGetBadgeFormats(callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetBadgeFormats(ByVal result As System.IAsyncResult) As Object()
            ' The array is stored by reference as the single element, so handlers receive the very
            ' array the channel returned.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_BadgeFormat() = Me.EndQUARIRIAGetBadgeFormats(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetBadgeFormatsCompleted(ByVal state As Object)
            ' Without a QUARIRIAGetBadgeFormatsCompleted handler, the badge formats fetched by the
            ' call go nowhere.
            If (Not (Me.QUARIRIAGetBadgeFormatsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetBadgeFormatsCompleted(Me, New QUARIRIAGetBadgeFormatsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub QUARIRIAGetBadgeFormatsAsync()
            Me.QUARIRIAGetBadgeFormatsAsync(Nothing)
        End Sub
        
        Public Overloads Sub QUARIRIAGetBadgeFormatsAsync(ByVal userState As Object)
            If (Me.onBeginQUARIRIAGetBadgeFormatsDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetBadgeFormatsDelegate = AddressOf Me.OnBeginQUARIRIAGetBadgeFormats
            End If
            If (Me.onEndQUARIRIAGetBadgeFormatsDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetBadgeFormatsDelegate = AddressOf Me.OnEndQUARIRIAGetBadgeFormats
            End If
            If (Me.onQUARIRIAGetBadgeFormatsCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetBadgeFormatsCompletedDelegate = AddressOf Me.OnQUARIRIAGetBadgeFormatsCompleted
            End If
            ' Nothing is passed as the input array because OnBeginQUARIRIAGetBadgeFormats ignores
            ' inValues.
            MyBase.InvokeAsync(Me.onBeginQUARIRIAGetBadgeFormatsDelegate, Nothing, Me.onEndQUARIRIAGetBadgeFormatsDelegate, Me.onQUARIRIAGetBadgeFormatsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes an XML_DataTitleRequest and returns an array of XML_DataTitle. The request goes to
        ''' the channel unchanged, and the caller waits for the reply.
        ''' </summary>
        Public Function QUARIRIAGetPersonalDataTitles(ByVal DataTitleRequest As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitle() Implements ISMSXMLWebService.QUARIRIAGetPersonalDataTitles
            Return MyBase.Channel.QUARIRIAGetPersonalDataTitles(DataTitleRequest)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginQUARIRIAGetPersonalDataTitles(ByVal DataTitleRequest As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ISMSXMLWebService.BeginQUARIRIAGetPersonalDataTitles
            ' Passes the request first, then the callback and state, which is the order the
            ' contract's Begin method declares.
            Return MyBase.Channel.BeginQUARIRIAGetPersonalDataTitles(DataTitleRequest, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndQUARIRIAGetPersonalDataTitles(ByVal result As System.IAsyncResult) As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitle() Implements ISMSXMLWebService.EndQUARIRIAGetPersonalDataTitles
            ' Returns the title array for the IAsyncResult from
            ' BeginQUARIRIAGetPersonalDataTitles, waiting first if the call has not finished.
            Return MyBase.Channel.EndQUARIRIAGetPersonalDataTitles(result)
        End Function
        
        Private Function OnBeginQUARIRIAGetPersonalDataTitles(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Expects the request at position 0 of inValues, so whatever starts this through
            ' InvokeAsync must pack the request there. A Nothing entry stays Nothing.
            Dim DataTitleRequest As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest = CType(inValues(0),Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitleRequest)
            Return Me.BeginQUARIRIAGetPersonalDataTitles(DataTitleRequest, callback, asyncState)
        End Function
        
        Private Function OnEndQUARIRIAGetPersonalDataTitles(ByVal result As System.IAsyncResult) As Object()
            ' The title array is wrapped whole as the single element at position 0 of the returned
            ' array.
            Dim retVal As Global.SMS_Xml_Proxy.SMSXmlWebService8.XML_DataTitle() = Me.EndQUARIRIAGetPersonalDataTitles(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnQUARIRIAGetPersonalDataTitlesCompleted(ByVal state As Object)
            ' The titles or the failure are delivered only when a handler is subscribed to
            ' QUARIRIAGetPersonalDataTitlesCompleted.
            If (Not (Me.QUARIRIAGetPersonalDataTitlesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Global.SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                ' Builds the titles event arguments from the same four parts used for every other
                ' operation in this class, with this client as sender.
                RaiseEvent QUARIRIAGetPersonalDataTitlesCompleted(Me, New QUARIRIAGetPersonalDataTitlesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
