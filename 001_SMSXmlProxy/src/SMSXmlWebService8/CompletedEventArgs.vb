' Carries the outcome of five asynchronous web-service calls back to the caller's completion
' handler. Each class wraps the raw object array the call produced. It also holds any error, the
' cancellation flag and the caller's state token, and it passes those three to
' AsyncCompletedEventArgs. Reading Result first lets the base class rethrow a failure or
' cancellation. Only then does it cast the first array slot to the typed array that call returns.
' The classes share no state.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService8
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class QUARIRIAGetVersionInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the untyped return values in call order. Only slot 0 is ever read, so on success
        ''' the array must have at least one element or Result throws IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps a reference to the caller's array rather than a copy. Exception, cancelled and
        ''' userState go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_Version()
            Get
                ' Throws before any cast when the call was cancelled or Error is set. A handler
                ' reading Result after a failure therefore sees that error instead of a bad cast.
                Me.RaiseExceptionIfNecessary
                ' CType here is a reference conversion. Slot 0 must hold an XML_Version array or
                ' Nothing; any other type throws InvalidCastException, and Nothing is returned as
                ' Nothing.
                Return CType(Me.results(0),XML_Version())
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class QUARIRIAGetDeviceAlarmsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceAlarmDef()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),XML_DeviceAlarmDef())
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class QUARIRIAGetDeviceStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceStatus()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),XML_DeviceStatus())
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class QUARIRIAGetDoorStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceStatus()
            Get
                Me.RaiseExceptionIfNecessary
                ' Door status uses the same XML_DeviceStatus element type as the device-status
                ' result, so one handler can process either array.
                Return CType(Me.results(0),XML_DeviceStatus())
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class QUARIRIAGetAlarmActivityCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_AlarmActivityCategory()
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the other classes, a slot 0 of the wrong type raises InvalidCastException
                ' here, and only after the error check has passed.
                Return CType(Me.results(0),XML_AlarmActivityCategory())
            End Get
        End Property
    End Class
    
End Namespace
