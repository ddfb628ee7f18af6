' Lets the program call a remote license web service over SOAP and HTTP, and defines the request
' and response types it exchanges. Each synchronous method packs its arguments into an object
' array and passes it to the base class's Invoke, which sends the request and blocks for the
' reply. It then casts the first result element to the declared return type. Each asynchronous
' method caches a callback delegate in a field and hands it to InvokeAsync; when the call
' finishes, the private handler copies the outcome into operation-specific event arguments and
' raises the matching event. The shadowed Url and UseDefaultCredentials properties share a flag
' that records whether credentials were set on purpose, so default credentials turned on
' automatically for a local endpoint are turned off when the URL moves away from it.
Option Strict On
Option Explicit On


Namespace Register.GalderoLicenseWebServiceReference
    
    ''' <summary>
    ''' The binding attribute ties this proxy to the service's SOAP binding. Invoke, InvokeAsync and
    ''' CancelAsync all come from SoapHttpClientProtocol, which handles serialization and transport.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GalderoLicenseWebServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class GalderoLicenseWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for asynchronous GetActivationCode calls. It stays Nothing until the
        ''' first such call, then one delegate is reused for every later call on this instance; the
        ''' five fields below follow the same pattern for their operations.
        ''' </summary>
        Private GetActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTrialSerialNumbersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTrialSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials because the
        ''' configured URL was local. The Url setter reads this flag to decide whether it may turn
        ''' those credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Credential handling runs after the URL is assigned, because it inspects the URL that was
        ''' just read from application settings.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter. At this point the flag is still False and the
            ' base URL is empty, so the setter's local-endpoint check returns False and
            ' credentials are left untouched.
            Me.Url = My.MySettings.Default.Register_GalderoLicenseWebServiceReference_GalderoLicenseWebService
            ' Example: a configured URL on host localhost at port 8080 counts as local, so default
            ' credentials are enabled and marked as automatic. Any other URL marks them as
            ' explicit, which stops the Url setter from ever changing them later.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, rather than Overrides, hides the base property. Code that reaches this object
        ''' through a base-class reference sets the URL directly and skips the credential logic
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the proxy was built against localhost:8080 and a caller now assigns a
                ' URL on a remote host. All three conditions hold, so the automatic default
                ' credentials are cleared and not carried to the remote endpoint. The check reads
                ' MyBase.Url before the assignment on the next step changes it, so that order must
                ' stay.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment made through this property, even one that sets the value it already has,
        ''' marks the choice as the caller's own. After that, Url changes never override it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events fire only for the Async methods and only when at least one handler is
        ''' attached. Each passes along the userState given to the call.
        ''' </summary>
        Public Event GetActivationCodeCompleted As GetActivationCodeCompletedEventHandler
        
        Public Event GenerateSerialNumberCompleted As GenerateSerialNumberCompletedEventHandler
        
        Public Event GetProductsCompleted As GetProductsCompletedEventHandler
        
        Public Event GetTrialSerialNumbersCompleted As GetTrialSerialNumbersCompletedEventHandler
        
        Public Event GetTrialSerialNumberCompleted As GetTrialSerialNumberCompletedEventHandler
        
        Public Event GetProductCompleted As GetProductCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the request is sent as one element named after the
        ''' operation, with the request object nested inside it. The action string must match what
        ''' the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActivationCode(ByVal Request As GetActivationCodeRequest) As GetActivationCodeResponse
            ' Invoke serializes the argument array in order and blocks until the reply arrives.
            ' SOAP faults and transport failures surface here as exceptions, not as a return
            ' value.
            Dim results() As Object = Me.Invoke("GetActivationCode", New Object() {Request})
            ' results(0) holds the deserialized return value; a reply of another type makes CType
            ' throw.
            Return CType(results(0),GetActivationCodeResponse)
        End Function
        
        Public Overloads Sub GetActivationCodeAsync(ByVal Request As GetActivationCodeRequest)
            Me.GetActivationCodeAsync(Request, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created lazily on the first call. Under the event-based asynchronous
        ''' pattern, completion is posted back through the caller's synchronization context, so UI
        ''' handlers run on the UI thread.
        ''' </summary>
        Public Overloads Sub GetActivationCodeAsync(ByVal Request As GetActivationCodeRequest, ByVal userState As Object)
            If (Me.GetActivationCodeOperationCompleted Is Nothing) Then
                Me.GetActivationCodeOperationCompleted = AddressOf Me.OnGetActivationCodeOperationCompleted
            End If
            ' Returns at once. userState travels with the call, is handed back in the completed
            ' event, and is the key CancelAsync uses, so calls that run at the same time need
            ' distinct states.
            Me.InvokeAsync("GetActivationCode", New Object() {Request}, Me.GetActivationCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs built by the base class. Results, Error, Cancelled
        ''' and UserState are passed on unchanged, so callers must inspect Error and Cancelled
        ''' themselves.
        ''' </summary>
        Private Sub OnGetActivationCodeOperationCompleted(ByVal arg As Object)
            ' GetActivationCodeCompletedEvent is the backing delegate VB creates for the event. It
            ' is Nothing when no handler is attached, in which case no event arguments are built
            ' and the outcome is dropped.
            If (Not (Me.GetActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActivationCodeCompleted(Me, New GetActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateSerialNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateSerialNumber(ByVal Request As GenerateSerialNumberRequest) As String
            Dim results() As Object = Me.Invoke("GenerateSerialNumber", New Object() {Request})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateSerialNumberAsync(ByVal Request As GenerateSerialNumberRequest)
            Me.GenerateSerialNumberAsync(Request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback and userState rules as GetActivationCodeAsync.
        ''' </summary>
        Public Overloads Sub GenerateSerialNumberAsync(ByVal Request As GenerateSerialNumberRequest, ByVal userState As Object)
            If (Me.GenerateSerialNumberOperationCompleted Is Nothing) Then
                Me.GenerateSerialNumberOperationCompleted = AddressOf Me.OnGenerateSerialNumberOperationCompleted
            End If
            Me.InvokeAsync("GenerateSerialNumber", New Object() {Request}, Me.GenerateSerialNumberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GenerateSerialNumberCompleted only if a handler exists; the string result stays
        ''' inside the copied Results array.
        ''' </summary>
        Private Sub OnGenerateSerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateSerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateSerialNumberCompleted(Me, New GenerateSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProducts() As GalderoLicenseDataSet.ProductTableDataTable
            ' New Object(-1) {} is a zero-length array; the upper bound -1 means no elements,
            ' because this operation takes no parameters.
            Dim results() As Object = Me.Invoke("GetProducts", New Object(-1) {})
            ' The reply is deserialized into the typed product table of the dataset class, so the
            ' service's schema must match that table.
            Return CType(results(0),GalderoLicenseDataSet.ProductTableDataTable)
        End Function
        
        Public Overloads Sub GetProductsAsync()
            Me.GetProductsAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' No request arguments are sent, only the callback and the userState.
        ''' </summary>
        Public Overloads Sub GetProductsAsync(ByVal userState As Object)
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            Me.InvokeAsync("GetProducts", New Object(-1) {}, Me.GetProductsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The typed table result is handed on inside Results for the event-argument class to
        ''' expose.
        ''' </summary>
        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrialSerialNumbers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTrialSerialNumbers() As GalderoLicenseDataSet.SerialTableDataTable
            ' Also sends an empty argument array; the reply is a typed serial-number table.
            Dim results() As Object = Me.Invoke("GetTrialSerialNumbers", New Object(-1) {})
            Return CType(results(0),GalderoLicenseDataSet.SerialTableDataTable)
        End Function
        
        Public Overloads Sub GetTrialSerialNumbersAsync()
            Me.GetTrialSerialNumbersAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same caching and userState pattern as the other Async methods.
        ''' </summary>
        Public Overloads Sub GetTrialSerialNumbersAsync(ByVal userState As Object)
            If (Me.GetTrialSerialNumbersOperationCompleted Is Nothing) Then
                Me.GetTrialSerialNumbersOperationCompleted = AddressOf Me.OnGetTrialSerialNumbersOperationCompleted
            End If
            Me.InvokeAsync("GetTrialSerialNumbers", New Object(-1) {}, Me.GetTrialSerialNumbersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips work entirely when nobody is listening for GetTrialSerialNumbersCompleted.
        ''' </summary>
        Private Sub OnGetTrialSerialNumbersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTrialSerialNumbersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTrialSerialNumbersCompleted(Me, New GetTrialSerialNumbersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrialSerialNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTrialSerialNumber(ByVal ProductName As String) As String
            Dim results() As Object = Me.Invoke("GetTrialSerialNumber", New Object() {ProductName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetTrialSerialNumberAsync(ByVal ProductName As String)
            Me.GetTrialSerialNumberAsync(ProductName, Nothing)
        End Sub
        
        ''' <summary>
        ''' ProductName is wrapped in a one-element array, mirroring the synchronous call.
        ''' </summary>
        Public Overloads Sub GetTrialSerialNumberAsync(ByVal ProductName As String, ByVal userState As Object)
            If (Me.GetTrialSerialNumberOperationCompleted Is Nothing) Then
                Me.GetTrialSerialNumberOperationCompleted = AddressOf Me.OnGetTrialSerialNumberOperationCompleted
            End If
            Me.InvokeAsync("GetTrialSerialNumber", New Object() {ProductName}, Me.GetTrialSerialNumberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion of GetTrialSerialNumber calls to its event's handlers.
        ''' </summary>
        Private Sub OnGetTrialSerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTrialSerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTrialSerialNumberCompleted(Me, New GetTrialSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProduct(ByVal Name As String) As GalderoLicenseDataSet.ProductTableDataTable
            Dim results() As Object = Me.Invoke("GetProduct", New Object() {Name})
            Return CType(results(0),GalderoLicenseDataSet.ProductTableDataTable)
        End Function
        
        Public Overloads Sub GetProductAsync(ByVal Name As String)
            Me.GetProductAsync(Name, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other Async methods, with Name as the single argument.
        ''' </summary>
        Public Overloads Sub GetProductAsync(ByVal Name As String, ByVal userState As Object)
            If (Me.GetProductOperationCompleted Is Nothing) Then
                Me.GetProductOperationCompleted = AddressOf Me.OnGetProductOperationCompleted
            End If
            Me.InvokeAsync("GetProduct", New Object() {Name}, Me.GetProductOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetProductCompleted with the copied outcome when a handler is attached.
        ''' </summary>
        Private Sub OnGetProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductCompleted(Me, New GetProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class, which cancels the pending call registered under this
        ''' userState. A call started without a state cannot be singled out this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL is treated as not local, so the constructor and Url setter never
            ' try to parse it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, and that exception
            ' escapes from the constructor or Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: host localhost at port 49152 returns True; the same host at port 80 returns
            ' False because 80 is below 1024. The host comparison ignores case, so LOCALHOST also
            ' matches.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Serialized by XmlSerializer as the single argument of GetActivationCode, in the service's
    ''' XML namespace. Each public property becomes a child element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1085.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetActivationCodeRequest
        
        ''' <summary>
        ''' Plain backing fields; the properties do no validation, so whatever callers set is sent
        ''' to the service.
        ''' </summary>
        Private requestCodeField As String
        
        Private serialNumberField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private companyField As String
        
        Private phoneField As String
        
        Private emailField As String
        
        Private siteField As String
        
        Public Property RequestCode() As String
            Get
                Return Me.requestCodeField
            End Get
            Set
                Me.requestCodeField = value
            End Set
        End Property
        
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Site() As String
            Get
                Return Me.siteField
            End Get
            Set
                Me.siteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Argument object for GenerateSerialNumber. Each property becomes a child element of the
    ''' request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1085.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GenerateSerialNumberRequest
        
        Private productNameField As String
        
        Private purchaseOrderField As String
        
        Private notesField As String
        
        ''' <summary>
        ''' Integer and Boolean fields default to 0 and False. Value types are always serialized, so
        ''' unset counts and flags are sent as those defaults rather than left out.
        ''' </summary>
        Private clientLicensesField As Integer
        
        ''' <summary>
        ''' Stored and serialized as plain text like every other field in this request.
        ''' </summary>
        Private passwordField As String
        
        Private trialField As Boolean
        
        ''' <summary>
        ''' Like ClientLicenses, sent as 0 unless a caller sets it.
        ''' </summary>
        Private maxUsesField As Integer
        
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
        
        Public Property PurchaseOrder() As String
            Get
                Return Me.purchaseOrderField
            End Get
            Set
                Me.purchaseOrderField = value
            End Set
        End Property
        
        Public Property Notes() As String
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
        
        Public Property ClientLicenses() As Integer
            Get
                Return Me.clientLicensesField
            End Get
            Set
                Me.clientLicensesField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property Trial() As Boolean
            Get
                Return Me.trialField
            End Get
            Set
                Me.trialField = value
            End Set
        End Property
        
        Public Property MaxUses() As Integer
            Get
                Return Me.maxUsesField
            End Get
            Set
                Me.maxUsesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Deserialized from the GetActivationCode reply. Callers read Success and Result to tell
    ''' whether an activation code was issued.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1085.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetActivationCodeResponse
        
        ''' <summary>
        ''' If the reply omits this element, the property keeps the default Date value, not Nothing.
        ''' </summary>
        Private registrationDateField As Date
        
        Private activationCodeField As String
        
        Private productNameField As String
        
        ''' <summary>
        ''' False by default, so a reply without this element reads as a failure.
        ''' </summary>
        Private successField As Boolean
        
        Private resultField As String
        
        Public Property RegistrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set
                Me.registrationDateField = value
            End Set
        End Property
        
        Public Property ActivationCode() As String
            Get
                Return Me.activationCodeField
            End Get
            Set
                Me.activationCodeField = value
            End Set
        End Property
        
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        Public Property Result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
End Namespace
