' These event-argument types pass the outcome of asynchronous web-service calls to completion
' handlers. Each one keeps the raw results array given to its constructor. The base
' AsyncCompletedEventArgs keeps the exception, the cancellation flag and the caller's state
' object. Reading Result first calls RaiseExceptionIfNecessary, so a failed or cancelled call
' throws there instead of returning a value. Otherwise Result casts element 0 of the array to the
' type that operation returns.
Namespace Register.GalderoLicenseWebServiceReference
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the values returned by the call, stored by reference. Only element 0 is ever
        ''' read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly can create instances.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' This throws InvalidOperationException when Cancelled is set, or
                ' TargetInvocationException wrapping Error when the call failed.
                Me.RaiseExceptionIfNecessary
                ' If element 0 is Nothing, this returns Nothing. An empty results array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetActivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The response object is returned whole; its fields are not checked here.
        ''' </summary>
        Public ReadOnly Property Result() As GetActivationCodeResponse
            Get
                Me.RaiseExceptionIfNecessary()
                ' If element 0 is not a GetActivationCodeResponse, this throws
                ' InvalidCastException.
                Return CType(Me.results(0), GetActivationCodeResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The result is a typed table from the dataset, which may have no rows.
        ''' </summary>
        Public ReadOnly Property Result() As GalderoLicenseDataSet.ProductTableDataTable
            Get
                Me.RaiseExceptionIfNecessary()
                ' Like the other table results, an element of the wrong type makes this cast
                ' throw.
                Return CType(Me.results(0), GalderoLicenseDataSet.ProductTableDataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetTrialSerialNumbersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The table can hold several serial rows, unlike the single string returned by
        ''' GetTrialSerialNumberCompletedEventArgs.
        ''' </summary>
        Public ReadOnly Property Result() As GalderoLicenseDataSet.SerialTableDataTable
            Get
                ' Reading this property after a failed or cancelled call throws instead of
                ' returning Nothing.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GalderoLicenseDataSet.SerialTableDataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetTrialSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A single serial number is returned as text.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' This has the same table type as GetProductsCompletedEventArgs, so one handler can read
        ''' both results the same way.
        ''' </summary>
        Public ReadOnly Property Result() As GalderoLicenseDataSet.ProductTableDataTable
            Get
                Me.RaiseExceptionIfNecessary()
                ' As in every class here, only the first returned value is used, and any further
                ' elements are ignored.
                Return CType(Me.results(0), GalderoLicenseDataSet.ProductTableDataTable)
            End Get
        End Property
    End Class

End Namespace
