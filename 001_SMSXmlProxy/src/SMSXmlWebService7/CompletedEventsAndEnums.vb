' Carries the outcome of asynchronous service calls to event handlers. Each completed-event-args
' class keeps the raw results array handed over at completion and exposes its first element
' through Result, cast to the type that operation returns. Result first calls the base class's
' RaiseExceptionIfNecessary, so a handler reading it after a failed or cancelled call gets an
' exception instead of data, and should check Error and Cancelled first. The delegate types fix
' each operation's handler signature; handlers typed with the base AsyncCompletedEventArgs receive
' no result, only error, cancellation and user state. The enums fix the XML names of their members
' under one namespace, several with spaced text set by XmlEnumAttribute, and those spellings are
' what is read and written in the XML.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService7
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetPersonalDataTitlesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the whole object array passed in at completion. Result reads only element 0, so
        ''' any further elements are kept but never surfaced by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build one. The caller supplies the results
        ''' array, the error (Nothing on success), the cancelled flag, and the user state token that
        ''' came with the original call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores exception, cancelled and userState as Error, Cancelled
            ' and UserState. Visual Basic requires this call to be the first statement of the
            ' constructor.
            MyBase.New(exception, cancelled, userState)
            ' Keeps a reference to the caller's array rather than a copy, so changing that array's
            ' elements afterwards changes what Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DataTitle()
            Get
                ' Throws before any result is touched. If Error is set it throws
                ' TargetInvocationException with that error as InnerException; otherwise, if
                ' Cancelled is True, it throws InvalidOperationException. When both are set, the
                ' error wins.
                Me.RaiseExceptionIfNecessary
                ' Example: with results = {titles}, where titles is a two-element XML_DataTitle
                ' array, Result returns that same two-element array. A Nothing element casts to
                ' Nothing. A Nothing or empty results array raises NullReferenceException or
                ' IndexOutOfRangeException here, and any other element type raises
                ' InvalidCastException.
                Return CType(Me.results(0),XML_DataTitle())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetDeviceTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 of this array is expected to be an XML_DeviceType array or Nothing; the field
        ''' itself is never replaced after construction.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Called once per completed call; nothing afterwards can change the stored results through
        ''' this class, because the field is private and Result only reads it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing a non-Nothing exception here makes every later read of Result throw, even if
            ' results also holds data.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given, including Nothing; a Nothing array is not rejected here but fails
            ' later when Result indexes it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceType()
            Get
                ' Reading Result on a cancelled call raises InvalidOperationException, so a
                ' handler that only needs UserState can still read that without calling this
                ' getter.
                Me.RaiseExceptionIfNecessary
                ' Returns the device type array from slot 0 as is; an empty array means the call
                ' completed with no entries, which differs from Nothing, where slot 0 held no
                ' array at all.
                Return CType(Me.results(0),XML_DeviceType())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetAdminTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as the other result holders: slot 0 carries the typed payload for Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Constructed with the same four arguments in the same order as every other args class
        ''' here, so one completion routine can create any of them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState live in the base class, so handlers read them there,
            ' not from this class.
            MyBase.New(exception, cancelled, userState)
            ' The results array is not validated; its length and element type are only checked by
            ' the runtime when Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceType()
            Get
                ' Guards the read: a failed call never yields a partial or default array from this
                ' getter, it throws instead.
                Me.RaiseExceptionIfNecessary
                ' The result is typed as XML_DeviceType arrays, the same element type
                ' GetDeviceTypes returns, so both results can be handled by the same code.
                Return CType(Me.results(0),XML_DeviceType())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetCompaniesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 is expected to hold an XML_Company array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState is passed through untouched, letting a handler match this completion to the
        ''' call that started it when several calls are outstanding.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Forwarding cancelled = True makes the Cancelled property report it and makes Result
            ' throw.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is shared with whoever created it; this class never resizes or
            ' clears it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_Company()
            Get
                ' A handler should test e.Error and e.Cancelled first if it wants to react without
                ' catching exceptions from this getter.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding a three-element XML_Company array returns those three
                ' companies in the order stored there; nothing is sorted or filtered here.
                Return CType(Me.results(0),XML_Company())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetCommandTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw completion payload; the command type array is taken from slot 0 when
        ''' Result is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Every argument is stored as is; no default is substituted for a Nothing exception or
        ''' userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error is the base class's record of the failure, and RaiseExceptionIfNecessary later
            ' rethrows it wrapped.
            MyBase.New(exception, cancelled, userState)
            ' Assigned last, after the base state is set, but the order has no effect on the
            ' outcome because nothing reads the field during construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_CommandType()
            Get
                ' The check runs on every read, so reading Result twice after a failure throws
                ' twice.
                Me.RaiseExceptionIfNecessary
                ' The cast does not convert element types: slot 0 must already be an
                ' XML_CommandType array or Nothing, or InvalidCastException is thrown.
                Return CType(Me.results(0),XML_CommandType())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetOutstandingAlarmsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 is expected to hold the XML_Alarm array for this call's result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion path creates one instance per finished call and passes it to the matching
        ''' handler delegate.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the failure and cancellation state that Result consults before
            ' returning any alarms.
            MyBase.New(exception, cancelled, userState)
            ' No defensive copy: the alarm array handed out by Result is the same object that was
            ' stored at completion.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_Alarm()
            Get
                ' A handler that catches the thrown TargetInvocationException finds the original
                ' failure in its InnerException.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding an XML_Alarm array of length zero returns an empty
                ' array, which a loop over Result simply skips; Nothing would instead make such a
                ' loop throw.
                Return CType(Me.results(0),XML_Alarm())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetCardHolderInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 carries the XML_CardHolder array for this call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception is Nothing on success; any other value marks the call as failed for the
        ''' lifetime of this object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base state is fixed here, so Error and Cancelled cannot change once the handler
            ' receives the object.
            MyBase.New(exception, cancelled, userState)
            ' Result returns whatever slot 0 holds at the moment it is read, not at construction
            ' time, because only the reference is kept.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_CardHolder()
            Get
                ' Because this runs first, no card holder data is returned from a call that
                ' reported an error, even if slot 0 holds an array.
                Me.RaiseExceptionIfNecessary
                ' Returns the card holder array unchanged; an index past its end is the caller's
                ' concern, since no bounds are checked here.
                Return CType(Me.results(0),XML_CardHolder())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAClearOutstandingAlarmCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 is expected to carry an XML_AlarmStatus array, the outcome reported for the clear
        ''' request.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-argument contract as the query result classes, although this result belongs to
        ''' a call that changes alarm state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A cancelled clear request is recorded through the base class; Result then throws
            ' instead of reporting statuses.
            MyBase.New(exception, cancelled, userState)
            ' The array is stored unchanged so Result can cast its first element later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_AlarmStatus()
            Get
                ' Because the getter throws on failure, a handler cannot read statuses from a
                ' failed request; it must inspect Error instead.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding a one-element XML_AlarmStatus array returns that
                ' one-element array; the cast fails with InvalidCastException if slot 0 holds a
                ' single XML_AlarmStatus rather than an array.
                Return CType(Me.results(0),XML_AlarmStatus())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetDevicesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the XML_Device array read by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Constructor arguments follow the base class order after the extra leading results array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class records the completion state before this class stores its payload.
            MyBase.New(exception, cancelled, userState)
            ' Stores the payload reference; the device array inside it is never copied or
            ' inspected here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_Device()
            Get
                ' On failure the exception surfaces in the handler that reads Result, not at the
                ' point where the call completed.
                Me.RaiseExceptionIfNecessary
                ' Returns slot 0 cast to XML_Device(); Nothing in slot 0 comes back as Nothing,
                ' not as an empty array.
                Return CType(Me.results(0),XML_Device())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetCommandsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 carries the XML_DeviceCommand array for this call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend access keeps construction within this assembly; other callers only receive
        ''' instances through handler delegates.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled and Error are independent inputs; the base class keeps both and reports
            ' each separately.
            MyBase.New(exception, cancelled, userState)
            ' Retains the caller's array; later code that reuses that array would change what
            ' Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceCommand()
            Get
                ' Handlers that swallow exceptions from Result should still check Error to
                ' distinguish a failure from an empty result.
                Me.RaiseExceptionIfNecessary
                ' The device command array is returned exactly as stored in slot 0, with no
                ' filtering by device.
                Return CType(Me.results(0),XML_DeviceCommand())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetVersionInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the XML_Version array returned to the handler.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Receives the completion data from the async call machinery and keeps it for the handler
        ''' to read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState are set once here and exposed read-only by the base
            ' class.
            MyBase.New(exception, cancelled, userState)
            ' The results array itself is never exposed, only its first element through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_Version()
            Get
                ' Ensures a version array is only handed out for a call that completed without
                ' error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding a two-element XML_Version array returns both entries;
                ' this class does not pick or compare versions.
                Return CType(Me.results(0),XML_Version())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetDeviceAlarmsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 is expected to hold an XML_DeviceAlarmDef array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The same constructor shape is repeated in each args class so completion code can build
        ''' them uniformly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the failure and cancellation state that guards Result.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference as given; Nothing is accepted here and only fails when Result is
            ' read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceAlarmDef()
            Get
                ' Raising here keeps a handler from mistaking a failed call for one that returned
                ' no definitions.
                Me.RaiseExceptionIfNecessary
                ' Returns the alarm definition array from slot 0 unchanged, Nothing included.
                Return CType(Me.results(0),XML_DeviceAlarmDef())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetDeviceStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 carries the XML_DeviceStatus array for this call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once per completed call; the stored values stay fixed for the handler's use.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor keeps userState so a handler can tie the status back to the
            ' request that asked for it.
            MyBase.New(exception, cancelled, userState)
            ' Stores the completion payload for Result to cast on demand.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceStatus()
            Get
                ' A failed status query throws when Result is read rather than returning stale or
                ' empty data.
                Me.RaiseExceptionIfNecessary
                ' Returns slot 0 cast to XML_DeviceStatus(), the same element type that
                ' GetDoorStatus returns.
                Return CType(Me.results(0),XML_DeviceStatus())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetDoorStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds an XML_DeviceStatus array, the same result shape as GetDeviceStatus.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Accepts the completion arguments in the same order as every other args class in this
        ''' file.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Records error, cancellation and user state in the base class for the handler.
            MyBase.New(exception, cancelled, userState)
            ' Stores the payload reference for the later cast in Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_DeviceStatus()
            Get
                ' The exception thrown here is what a handler sees from a failed or cancelled door
                ' status call.
                Me.RaiseExceptionIfNecessary
                ' Because the element type matches GetDeviceStatus, code that handles device
                ' statuses can also accept this result without conversion.
                Return CType(Me.results(0),XML_DeviceStatus())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetAlarmActivityCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 is expected to carry an XML_AlarmActivityCategory array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; outside code receives instances only through the matching handler
        ''' delegate.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class state decides whether Result may return data.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, so the category array seen by the handler is the same object the
            ' completion code stored.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_AlarmActivityCategory()
            Get
                ' No categories are returned from a call that reported an error or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding a four-element XML_AlarmActivityCategory array returns
                ' those four entries unchanged.
                Return CType(Me.results(0),XML_AlarmActivityCategory())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetActivityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the XML_Activity array for this call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores completion data for the activity query handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error and Cancelled are kept by the base class and checked on every read of Result.
            MyBase.New(exception, cancelled, userState)
            ' The array is not copied; its first element is cast only when Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_Activity()
            Get
                ' Throws for a failed or cancelled call so the handler never iterates activity
                ' data that was not delivered.
                Me.RaiseExceptionIfNecessary
                ' Returns the activity array in the order stored in slot 0; no sorting or paging
                ' happens here.
                Return CType(Me.results(0),XML_Activity())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetLastReaderUsedForCardHolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Unlike most classes here, slot 0 holds a single XML_LastReaderUsedForCardHolder object,
        ''' not an array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the array-returning classes; only the type read from slot 0
        ''' differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the completion state that guards Result.
            MyBase.New(exception, cancelled, userState)
            ' Stores the payload reference for the single-object cast below.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_LastReaderUsedForCardHolder
            Get
                ' Throws on failure or cancellation before the single result is read.
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to one XML_LastReaderUsedForCardHolder. Nothing comes back as
                ' Nothing, and an array in slot 0 raises InvalidCastException, so this cannot be
                ' swapped with the plural variant.
                Return CType(Me.results(0),XML_LastReaderUsedForCardHolder)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetLastReadersUsedForCardHolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds an XML_LastReaderUsedForCardHolder array, the plural form of the
        ''' single-object result used by GetLastReaderUsedForCardHolder.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Constructor arguments match the single-object variant, so the two differ only in how
        ''' Result casts slot 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores error, cancellation and user state in the base class.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference for Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_LastReaderUsedForCardHolder()
            Get
                ' Prevents any reader entries from being returned when the call failed or was
                ' cancelled.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding a three-element array returns all three entries; a
                ' single object in slot 0 instead would raise InvalidCastException.
                Return CType(Me.results(0),XML_LastReaderUsedForCardHolder())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetLastCardTransactionsForAReaderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 carries the XML_CardTransaction array for a single-reader query.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-argument constructor as its reader-group counterpart, with the same result
        ''' element type.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class records the completion state read by handlers.
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference; the transaction array is neither copied nor trimmed.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_CardTransaction()
            Get
                ' Throws before any transaction data is read if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Returns XML_CardTransaction entries, the same type as the reader-group result,
                ' so one routine can process both.
                Return CType(Me.results(0),XML_CardTransaction())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the XML_CardTransaction array for a reader-group query.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Mirrors the single-reader class; only the class name and handler delegate differ.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState are set once in the base class.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the payload reference for the cast in Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_CardTransaction()
            Get
                ' Keeps a failed group query from returning transactions; the handler sees an
                ' exception instead.
                Me.RaiseExceptionIfNecessary
                ' Example: slot 0 holding five XML_CardTransaction entries returns those five
                ' unchanged; an empty array returns empty and Nothing returns Nothing.
                Return CType(Me.results(0),XML_CardTransaction())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAAddAlarmsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAAddAlarmsWithCommandLineCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAAddExtendedAlarmsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAClearOutstandingAlarmCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAClearOutstandingAlarmCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAEditAccessCodeCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAEditFloorGroupCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAEditReaderGroupCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetAccessGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetAccessGroupsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetActivityCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetActivityCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetAdminTypesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetAdminTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetAlarmActivityCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetAlarmActivityCategoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetBadgeFormatsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetBadgeFormatsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetCardHolderInformationCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetCardHolderInformationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetCommandTypesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetCommandTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetCommandsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetCommandsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetCompaniesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetCompaniesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetDeviceAlarmsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetDeviceAlarmsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetDeviceStatusCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetDeviceStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetDeviceTypesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetDeviceTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetDevicesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetDevicesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetDoorStatusCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetDoorStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetImportCardHolderDataStatusCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetImportCardHolderDataStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetImportRecordRequestsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetImportRecordRequestsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetLastCardTransactionsForAReaderCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetLastCardTransactionsForAReaderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetLastReaderUsedForCardHolderCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetLastReaderUsedForCardHolderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetLastReadersUsedForCardHolderCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetLastReadersUsedForCardHolderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetOutstandingAlarmsCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetOutstandingAlarmsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetPersonalDataTitlesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetPersonalDataTitlesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetSystemParametersCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetSystemParametersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetTimeCodesCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetTimeCodesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAGetVersionInformationCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAGetVersionInformationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIAImportCardHolderDataCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIAImportCardHolderDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIALoginCompletedEventHandler(ByVal sender As Object, ByVal e As QUARIRIALoginCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIARenameCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIASendDeviceCommandCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIASendPCDoorControlAccessCommandCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub QUARIRIASetAlarmActivityCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enActivitySearchMethod
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search from AlarmID")>  _
        SearchfromAlarmID
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search from Date")>  _
        SearchfromDate
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Include All")>  _
        IncludeAll
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Who")>  _
        SearchbyWho
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by What")>  _
        SearchbyWhat
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Where")>  _
        SearchbyWhere
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by When")>  _
        SearchbyWhen
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by AlarmID")>  _
        SearchbyAlarmID
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Device Type")>  _
        SearchbyDeviceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Alarm Event")>  _
        SearchbyAlarmEvent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Cleared Flag")>  _
        SearchbyClearedFlag
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Card Holder ID")>  _
        SearchbyCardHolderID
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Search by Card Number")>  _
        SearchbyCardNumber
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enAlarmAction
        
        '''<remarks/>
        Acknowledge
        
        '''<remarks/>
        Clear
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enAlarmActionStatus
        
        '''<remarks/>
        AcknowledgedRequiresReset
        
        '''<remarks/>
        Acknowledged
        
        '''<remarks/>
        Cleared
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enAlarmActivtityCategory
        
        '''<remarks/>
        NotApplicable
        
        '''<remarks/>
        System1
        
        '''<remarks/>
        System2
        
        '''<remarks/>
        System3
        
        '''<remarks/>
        System4
        
        '''<remarks/>
        System5
        
        '''<remarks/>
        System6
        
        '''<remarks/>
        System7
        
        '''<remarks/>
        System8
        
        '''<remarks/>
        System9
        
        '''<remarks/>
        System10
        
        '''<remarks/>
        System11
        
        '''<remarks/>
        System12
        
        '''<remarks/>
        System13
        
        '''<remarks/>
        System14
        
        '''<remarks/>
        System15
        
        '''<remarks/>
        System16
        
        '''<remarks/>
        System17
        
        '''<remarks/>
        System18
        
        '''<remarks/>
        System19
        
        '''<remarks/>
        System20
        
        '''<remarks/>
        System21
        
        '''<remarks/>
        System22
        
        '''<remarks/>
        System23
        
        '''<remarks/>
        System24
        
        '''<remarks/>
        System25
        
        '''<remarks/>
        System26
        
        '''<remarks/>
        System27
        
        '''<remarks/>
        System28
        
        '''<remarks/>
        System29
        
        '''<remarks/>
        System30
        
        '''<remarks/>
        System31
        
        '''<remarks/>
        System32
        
        '''<remarks/>
        System33
        
        '''<remarks/>
        System34
        
        '''<remarks/>
        System35
        
        '''<remarks/>
        System36
        
        '''<remarks/>
        System37
        
        '''<remarks/>
        System38
        
        '''<remarks/>
        System39
        
        '''<remarks/>
        System40
        
        '''<remarks/>
        System41
        
        '''<remarks/>
        System42
        
        '''<remarks/>
        System43
        
        '''<remarks/>
        System44
        
        '''<remarks/>
        System45
        
        '''<remarks/>
        System46
        
        '''<remarks/>
        System47
        
        '''<remarks/>
        System48
        
        '''<remarks/>
        System49
        
        '''<remarks/>
        System50
        
        '''<remarks/>
        System51
        
        '''<remarks/>
        System52
        
        '''<remarks/>
        System53
        
        '''<remarks/>
        System54
        
        '''<remarks/>
        System55
        
        '''<remarks/>
        System56
        
        '''<remarks/>
        System57
        
        '''<remarks/>
        System58
        
        '''<remarks/>
        System59
        
        '''<remarks/>
        System60
        
        '''<remarks/>
        System61
        
        '''<remarks/>
        System62
        
        '''<remarks/>
        System63
        
        '''<remarks/>
        System64
        
        '''<remarks/>
        System65
        
        '''<remarks/>
        System66
        
        '''<remarks/>
        System67
        
        '''<remarks/>
        System68
        
        '''<remarks/>
        System69
        
        '''<remarks/>
        System70
        
        '''<remarks/>
        System71
        
        '''<remarks/>
        System72
        
        '''<remarks/>
        System73
        
        '''<remarks/>
        System74
        
        '''<remarks/>
        System75
        
        '''<remarks/>
        System76
        
        '''<remarks/>
        System77
        
        '''<remarks/>
        System78
        
        '''<remarks/>
        System79
        
        '''<remarks/>
        System80
        
        '''<remarks/>
        System81
        
        '''<remarks/>
        System82
        
        '''<remarks/>
        System83
        
        '''<remarks/>
        System84
        
        '''<remarks/>
        System85
        
        '''<remarks/>
        System86
        
        '''<remarks/>
        System87
        
        '''<remarks/>
        System88
        
        '''<remarks/>
        System89
        
        '''<remarks/>
        System90
        
        '''<remarks/>
        System91
        
        '''<remarks/>
        System92
        
        '''<remarks/>
        System93
        
        '''<remarks/>
        System94
        
        '''<remarks/>
        System95
        
        '''<remarks/>
        System96
        
        '''<remarks/>
        System97
        
        '''<remarks/>
        System98
        
        '''<remarks/>
        System99
        
        '''<remarks/>
        System100
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enAlarmEventType
        
        '''<remarks/>
        [Event]
        
        '''<remarks/>
        Alarm
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://QUARIRIA.com")>  _
    Public Enum enAlarmMode
        
        '''<remarks/>
        DISABLED
        
        '''<remarks/>
        ALARM
        
        '''<remarks/>
        [EVENT]
    End Enum
    
End Namespace
