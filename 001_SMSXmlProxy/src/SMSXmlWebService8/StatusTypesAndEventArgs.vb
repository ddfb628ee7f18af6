' Defines the serializable records for device, status and alarm-activity data exchanged with a web
' service, plus one completion-argument class per asynchronous service call. The three record
' classes keep each value in a private backing field and expose it through a DataMember property.
' Each setter raises PropertyChanged only when it sees a different value, so bound views refresh
' on real changes. Each completion class receives the call's output array, any error, a cancel
' flag and the caller's state. Its Result property rethrows a stored error or cancellation before
' casting the first output slot to that call's return type.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' A device record pairing an integer ID and a description with a device-type enum and an array
    ''' of status entries. The Name and Namespace given to DataContractAttribute set the element
    ''' names used on the wire, so renaming the class in code leaves the wire format alone, but
    ''' editing these strings changes it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_DeviceStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_DeviceStatus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the DataContractSerializer read but could not map to a member, so they
        ''' are written back out unchanged on the next serialization. NonSerialized keeps formatters
        ''' that honour SerializableAttribute from writing this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatters that honour SerializableAttribute accept data lacking this
        ''' field and leave it at its default (Nothing) instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceDescriptionField As String
        
        ''' <summary>
        ''' Stays 0 when the incoming data omits it, so a received 0 cannot be told apart from a
        ''' missing ID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        ''' <summary>
        ''' Left at the enum's zero value when the field is absent from the incoming data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
        ''' <summary>
        ''' Stays Nothing when no status entries were received, so readers must test for Nothing
        ''' before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField() As XML_Status
        
        ''' <summary>
        ''' Required by IExtensibleDataObject; the serializer reads and writes it. Unlike the
        ''' DataMember setters below, this setter raises no change notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceDescription() As String
            Get
                Return Me.DeviceDescriptionField
            End Get
            Set
                ' Reference test, not text equality. Assigning a different String instance with
                ' the same text still stores it and notifies, while re-assigning the same
                ' instance, or Nothing over Nothing, does nothing.
                If (Object.ReferenceEquals(Me.DeviceDescriptionField, value) <> true) Then
                    Me.DeviceDescriptionField = value
                    ' Raised after the field is updated, so handlers that read DeviceDescription
                    ' see the new value.
                    Me.RaisePropertyChanged("DeviceDescription")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' Value comparison. Setting DeviceID from 7 to 7 does nothing; setting it from 7
                ' to 8 stores 8 and raises one PropertyChanged for "DeviceID".
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' Equals on an enum compares the underlying values, so assigning the member
                ' already held is a no-op.
                If (Me.DeviceTypeField.Equals(value) <> true) Then
                    Me.DeviceTypeField = value
                    Me.RaisePropertyChanged("DeviceType")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Status() As XML_Status()
            Get
                Return Me.StatusField
            End Get
            Set
                ' Only a different array object counts as a change. Editing or replacing elements
                ' inside the current array stores nothing new and raises no event.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers receive this object as sender and the changed property's name, spelled exactly
        ''' as the property, in PropertyChangedEventArgs.PropertyName.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed. Being
        ''' Protected lets derived classes notify for their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One status entry made of a numeric ID, a text code and a description. Instances fill
    ''' XML_DeviceStatus.Status and follow the same serialization and change-notification rules as
    ''' that class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Status", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_Status
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Round-trips unrecognised elements for this entry; formatters that honour
        ''' SerializableAttribute skip it because of NonSerialized.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' StatusCode is text while StatusID below is numeric. When missing from the data, they
        ''' default to Nothing and 0 respectively.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusIDField As Integer
        
        ''' <summary>
        ''' The serializer fills this directly; setting it raises no PropertyChanged.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StatusCode() As String
            Get
                Return Me.StatusCodeField
            End Get
            Set
                ' Compares references. A runtime-built "A" assigned over an equal but separate "A"
                ' still counts as a change and notifies.
                If (Object.ReferenceEquals(Me.StatusCodeField, value) <> true) Then
                    Me.StatusCodeField = value
                    Me.RaisePropertyChanged("StatusCode")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StatusDescription() As String
            Get
                Return Me.StatusDescriptionField
            End Get
            Set
                ' Same reference rule as StatusCode: an unchanged instance, or Nothing over
                ' Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.StatusDescriptionField, value) <> true) Then
                    Me.StatusDescriptionField = value
                    Me.RaisePropertyChanged("StatusDescription")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StatusID() As Integer
            Get
                Return Me.StatusIDField
            End Get
            Set
                ' Integer Equals means only a numerically different ID is stored and announced.
                If (Me.StatusIDField.Equals(value) <> true) Then
                    Me.StatusIDField = value
                    Me.RaisePropertyChanged("StatusID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each entry owns its own PropertyChanged event. A handler subscribed to an
        ''' XML_DeviceStatus therefore hears nothing when a field inside one of its status entries
        ''' changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' An alarm-activity category record that pairs an enum ID with a description and two Boolean
    ''' flags. It uses the same wire namespace and notification pattern as the classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmActivityCategory", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_AlarmActivityCategory
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Preserves unknown elements for round-tripping through the DataContractSerializer;
        ''' formatters that honour SerializableAttribute skip it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Typed by enAlarmActivtityCategory; a missing value leaves the enum's zero member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivityIDField As enAlarmActivtityCategory
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmActivityDescriptionField As String
        
        ''' <summary>
        ''' Both Boolean fields default to False when absent, which reads the same as an explicit
        ''' False from the sender.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AllowReportingField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReportbyDefaultField As Boolean
        
        ''' <summary>
        ''' Used only by the serializer; no notification is raised on set.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivityID() As enAlarmActivtityCategory
            Get
                Return Me.ActivityIDField
            End Get
            Set
                ' Notifies only when the underlying enum value differs from the stored one.
                If (Me.ActivityIDField.Equals(value) <> true) Then
                    Me.ActivityIDField = value
                    Me.RaisePropertyChanged("ActivityID")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmActivityDescription() As String
            Get
                Return Me.AlarmActivityDescriptionField
            End Get
            Set
                ' Reference comparison again: a new String instance with identical text still
                ' fires the event.
                If (Object.ReferenceEquals(Me.AlarmActivityDescriptionField, value) <> true) Then
                    Me.AlarmActivityDescriptionField = value
                    Me.RaisePropertyChanged("AlarmActivityDescription")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AllowReporting() As Boolean
            Get
                Return Me.AllowReportingField
            End Get
            Set
                ' Fires only on an actual flip. Setting True twice in a row stores it once and
                ' raises one event.
                If (Me.AllowReportingField.Equals(value) <> true) Then
                    Me.AllowReportingField = value
                    Me.RaisePropertyChanged("AllowReporting")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReportbyDefault() As Boolean
            Get
                Return Me.ReportbyDefaultField
            End Get
            Set
                ' Same rule as AllowReporting: for example, False to True notifies, while True to
                ' True is ignored.
                If (Me.ReportbyDefaultField.Equals(value) <> true) Then
                    Me.ReportbyDefaultField = value
                    Me.RaisePropertyChanged("ReportbyDefault")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all four DataMember setters. Each caller passes its property name as a string
        ''' literal, so renaming a property means editing that literal too, or listeners will
        ''' receive the old name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Delivers the outcome of the asynchronous activity call to its completion handler. The base
    ''' AsyncCompletedEventArgs holds the error, the cancel flag and the caller's state object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetActivityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The call's output values as an untyped array; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores a reference to the caller's array, not a copy, so later changes to that array
        ''' show through Result.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class exposes these three values as Error, Cancelled and UserState, and
            ' UserState lets a handler match this completion to the request that started it.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_Activity()
            Get
                ' If Error is set, this throws a TargetInvocationException wrapping it; otherwise,
                ' if Cancelled is true, it throws an InvalidOperationException. A failed or
                ' cancelled call therefore never yields a value, and checking Error and Cancelled
                ' first avoids the throw.
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to an XML_Activity array. A Nothing slot yields Nothing, an object
                ' of another type throws InvalidCastException, and a Nothing or empty results
                ' array fails on the index.
                Return CType(Me.results(0),XML_Activity())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose result is a single XML_LastReaderUsedForCardHolder rather
    ''' than an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetLastReaderUsedForCardHolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_LastReaderUsedForCardHolder
            Get
                ' Guards the cast below: an error or cancellation is rethrown here before slot 0
                ' is touched.
                Me.RaiseExceptionIfNecessary
                ' Single-object cast; Nothing in slot 0 comes back as Nothing, which the handler
                ' must allow for.
                Return CType(Me.results(0),XML_LastReaderUsedForCardHolder)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Plural counterpart of the class above: slot 0 must hold an array of
    ''' XML_LastReaderUsedForCardHolder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetLastReadersUsedForCardHolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_LastReaderUsedForCardHolder()
            Get
                Me.RaiseExceptionIfNecessary
                ' An array of another element type in slot 0 throws InvalidCastException here
                ' rather than converting.
                Return CType(Me.results(0),XML_LastReaderUsedForCardHolder())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the per-reader transaction query. Its Result has the same
    ''' XML_CardTransaction array shape as the reader-group variant that follows, so one handler
    ''' body can process both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetLastCardTransactionsForAReaderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_CardTransaction()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the array object held in slot 0 itself, so changes a handler makes to
                ' its elements are visible to anyone else holding that array.
                Return CType(Me.results(0),XML_CardTransaction())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the reader-group transaction query; it is built and read the same way as
    ''' the per-reader class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_CardTransaction()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast and failure cases as the per-reader Result: a Nothing slot gives
                ' Nothing, and a wrong type throws.
                Return CType(Me.results(0),XML_CardTransaction())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning one XML_CurrentAntiPassbackForCardHolder object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetCurrentAntiPassbackZoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_CurrentAntiPassbackForCardHolder
            Get
                Me.RaiseExceptionIfNecessary
                ' Single-object cast; a Nothing slot yields Nothing rather than an empty object.
                Return CType(Me.results(0),XML_CurrentAntiPassbackForCardHolder)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose result is plain text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For a String target, CType on an Object converts rather than only casting. A
                ' boxed number in slot 0 becomes its text form, while Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose result is a single Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIALoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Converting to a value type: a Nothing slot becomes False instead of throwing,
                ' and a boxed String such as "True" is also converted, so a missing result reads
                ' the same as an explicit False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning one XML_SystemParameters object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetSystemParametersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_SystemParameters
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is cast, not converted; any non-Nothing object of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),XML_SystemParameters)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_ImportRecordRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetImportRecordRequestsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_ImportRecordRequest()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array may be Nothing or empty; this property does not distinguish the two,
                ' so the handler must check both.
                Return CType(Me.results(0),XML_ImportRecordRequest())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the import-status query. Its Result is the same
    ''' XML_ImportDataCardHolderStatusDocument type returned by the import call in the next class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetImportCardHolderDataStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_ImportDataCardHolderStatusDocument
            Get
                Me.RaiseExceptionIfNecessary
                ' Single-document cast of slot 0 after the error and cancel checks.
                Return CType(Me.results(0),XML_ImportDataCardHolderStatusDocument)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the import call itself; its result shares the status-document type with
    ''' the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAImportCardHolderDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_ImportDataCardHolderStatusDocument
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result on a failed import throws rather than returning a partial
                ' document.
                Return CType(Me.results(0),XML_ImportDataCardHolderStatusDocument)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_AccessGroup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetAccessGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_AccessGroup()
            Get
                Me.RaiseExceptionIfNecessary
                ' Only slot 0 is read; any further entries in the results array are ignored.
                Return CType(Me.results(0),XML_AccessGroup())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_TimeCode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetTimeCodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_TimeCode()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of slot 0 to an XML_TimeCode array after the error and cancel checks.
                Return CType(Me.results(0),XML_TimeCode())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_BadgeFormat.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetBadgeFormatsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_BadgeFormat()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot yields Nothing, and a wrongly typed slot throws
                ' InvalidCastException.
                Return CType(Me.results(0),XML_BadgeFormat())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_DataTitle.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetPersonalDataTitlesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DataTitle()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is returned as is, without copying the array.
                Return CType(Me.results(0),XML_DataTitle())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_DeviceType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetDeviceTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of slot 0 after RaiseExceptionIfNecessary has passed.
                Return CType(Me.results(0),XML_DeviceType())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is also an array of XML_DeviceType, the same element type used
    ''' by the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetAdminTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Because the element type matches the class above, one routine can consume either
                ' Result.
                Return CType(Me.results(0),XML_DeviceType())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_Company.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetCompaniesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_Company()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result after an error throws TargetInvocationException, whose
                ' InnerException is the original error.
                Return CType(Me.results(0),XML_Company())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_CommandType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetCommandTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_CommandType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of slot 0; the handler receives the array object itself.
                Return CType(Me.results(0),XML_CommandType())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_Alarm.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetOutstandingAlarmsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_Alarm()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot yields Nothing, so a handler must test the value before taking
                ' its Length.
                Return CType(Me.results(0),XML_Alarm())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_CardHolder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetCardHolderInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_CardHolder()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 must hold an XML_CardHolder array or be Nothing; anything else throws on
                ' the cast.
                Return CType(Me.results(0),XML_CardHolder())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose Result is an array of XML_AlarmStatus rather than a single
    ''' flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAClearOutstandingAlarmCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_AlarmStatus()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array may be Nothing if slot 0 was Nothing, and one entry per element is
                ' returned as received.
                Return CType(Me.results(0),XML_AlarmStatus())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_Device.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetDevicesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_Device()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of slot 0 after the error and cancel checks, with the same failure cases as
                ' the other array results.
                Return CType(Me.results(0),XML_Device())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call returning an array of XML_DeviceCommand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUARIRIAGetCommandsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As XML_DeviceCommand()
            Get
                Me.RaiseExceptionIfNecessary
                ' As in every class here, the error and cancel checks above must pass before slot
                ' 0 is cast and returned.
                Return CType(Me.results(0),XML_DeviceCommand())
            End Get
        End Property
    End Class
End Namespace
