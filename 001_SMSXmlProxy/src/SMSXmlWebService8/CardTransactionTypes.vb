' Defines seven data contract classes that carry request values and result values between this
' proxy and a remote service. The DataContractSerializer writes each class under a fixed contract
' name and namespace. Every class has the same shape: private backing fields, public properties
' marked as data members that read and write those fields, an ExtensionData slot that keeps XML
' elements the class does not recognise, and a PropertyChanged event raised through a protected
' helper. Each setter compares the incoming value with the stored one, and it stores the value and
' raises PropertyChanged only when they differ. The classes share no state and need no call order:
' a caller fills the properties, and the serializer reads them back through the same getters.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Holds a single CardHolderID. The element name on the wire comes from the Name given in
    ''' DataContractAttribute, not from the class name, so renaming the class leaves the wire format
    ''' alone, while changing Name or Namespace stops it matching the remote contract.
    ''' SerializableAttribute also lets the field-based formatters handle the class, which is why
    ''' the fields carry OptionalField and NonSerialized marks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_LastReaderUsedForCardHolderRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_LastReaderUsedForCardHolderRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receives any elements the serializer reads but cannot map to a data member, and writes
        ''' them out again on the next serialization. This lets extra data from a newer contract
        ''' survive a read-modify-write round trip. NonSerialized keeps the field-based formatters
        ''' from touching it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter accept a stream that lacks this field. The
        ''' field then keeps the Integer default of 0, which is also what the data contract
        ''' serializer leaves when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        ''' <summary>
        ''' BrowsableAttribute(False) hides this member from property grids and designers. It is
        ''' plumbing for IExtensibleDataObject, so unlike the data properties it raises no change
        ''' notification.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The data member is declared on the property, so the serializer reads through the getter
        ''' and writes through the setter. During deserialization, every non-default incoming value
        ''' therefore passes the change test and raises PropertyChanged. For example, the field
        ''' starts at 0: an incoming 42 is stored and raises CardHolderID, while an incoming 0
        ''' leaves the field untouched and raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardHolderID() As Integer
            Get
                Return Me.CardHolderIDField
            End Get
            Set
                ' Integer Equals compares values, so assigning 7 when 7 is already stored does
                ' nothing, and bound views are not refreshed on no-op writes.
                If (Me.CardHolderIDField.Equals(value) <> true) Then
                    Me.CardHolderIDField = value
                    Me.RaisePropertyChanged("CardHolderID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this helper with its own property name as a literal. The string must
        ''' match the property name exactly, or listeners that filter by name miss the change.
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries a transaction time, a reader description, a reader number and a time zone string as
    ''' four independent values. The class never combines DateTimeOfTxn with TimeZoneCode, so any
    ''' pairing of the two happens in calling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_LastReaderUsedForCardHolder", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_LastReaderUsedForCardHolder
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each instance keeps its own unknown elements, so data read into one object is written
        ''' back only when that same object is serialized again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Date defaults to Date.MinValue, so a missing element leaves that value rather than
        ''' Nothing, and the default cannot be told apart from a real minimum date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DateTimeOfTxnField As Date
        
        ''' <summary>
        ''' String fields default to Nothing, unlike the value-type fields. Code reading
        ''' ReaderDescription or TimeZoneCode must therefore handle Nothing when the element was not
        ''' sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeZoneCodeField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DateTimeOfTxn() As Date
            Get
                Return Me.DateTimeOfTxnField
            End Get
            Set
                ' Date.Equals compares only the tick count and ignores Kind. Assigning a Utc value
                ' with the same ticks as a stored Local value counts as no change: the old Kind
                ' stays stored and no event fires.
                If (Me.DateTimeOfTxnField.Equals(value) <> true) Then
                    Me.DateTimeOfTxnField = value
                    Me.RaisePropertyChanged("DateTimeOfTxn")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderDescription() As String
            Get
                Return Me.ReaderDescriptionField
            End Get
            Set
                ' Strings are compared by reference, not by text. A different String instance
                ' holding the same characters still counts as a change and raises the event.
                ' Assigning the identical instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.ReaderDescriptionField, value) <> true) Then
                    Me.ReaderDescriptionField = value
                    Me.RaisePropertyChanged("ReaderDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderID() As Integer
            Get
                Return Me.ReaderIDField
            End Get
            Set
                If (Me.ReaderIDField.Equals(value) <> true) Then
                    Me.ReaderIDField = value
                    Me.RaisePropertyChanged("ReaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeZoneCode() As String
            Get
                Return Me.TimeZoneCodeField
            End Get
            Set
                ' Uses the same reference test as ReaderDescription. Assigning Nothing over a
                ' stored string counts as a change, clears the field and raises TimeZoneCode.
                If (Object.ReferenceEquals(Me.TimeZoneCodeField, value) <> true) Then
                    Me.TimeZoneCodeField = value
                    Me.RaisePropertyChanged("TimeZoneCode")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a CardHolderID with a NumberOfTransactions count. Neither setter checks range, so a
    ''' zero or negative count is stored and sent exactly as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_LastReadersUsedForCardHolderRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_LastReadersUsedForCardHolderRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        ''' <summary>
        ''' Starts at 0, like every Integer field here, until a caller or the serializer assigns it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfTransactionsField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardHolderID() As Integer
            Get
                Return Me.CardHolderIDField
            End Get
            Set
                If (Me.CardHolderIDField.Equals(value) <> true) Then
                    Me.CardHolderIDField = value
                    Me.RaisePropertyChanged("CardHolderID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue is left at its default of true, so an unset NumberOfTransactions is
        ''' still written as an element holding 0 rather than being left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfTransactions() As Integer
            Get
                Return Me.NumberOfTransactionsField
            End Get
            Set
                If (Me.NumberOfTransactionsField.Equals(value) <> true) Then
                    Me.NumberOfTransactionsField = value
                    Me.RaisePropertyChanged("NumberOfTransactions")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as the card holder request, but keyed by ReaderID. No Order is set on any data
    ''' member, so the serializer writes elements in alphabetical order of member name. A newly
    ''' added member can therefore land between existing elements on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_LastCardTransactionsForAReaderRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_LastCardTransactionsForAReaderRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfTransactionsField As Integer
        
        ''' <summary>
        ''' Holds the reader key for this request. The serializer writes it after
        ''' NumberOfTransactions because of the alphabetical order, not because of where the field
        ''' is declared.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderIDField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfTransactions() As Integer
            Get
                Return Me.NumberOfTransactionsField
            End Get
            Set
                If (Me.NumberOfTransactionsField.Equals(value) <> true) Then
                    Me.NumberOfTransactionsField = value
                    Me.RaisePropertyChanged("NumberOfTransactions")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderID() As Integer
            Get
                Return Me.ReaderIDField
            End Get
            Set
                If (Me.ReaderIDField.Equals(value) <> true) Then
                    Me.ReaderIDField = value
                    Me.RaisePropertyChanged("ReaderID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds five values for one transaction. CardNumber and CustomerCode are Integer, so an
    ''' incoming number outside the 32-bit signed range cannot be held and makes deserialization
    ''' fail instead of being truncated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardTransaction", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_CardTransaction
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Round-trips unknown transaction elements for this instance only, the same as the other
        ''' contracts.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardNumberField As Integer
        
        ''' <summary>
        ''' Defaults to 0 when the element is missing, which is indistinguishable from a sent value
        ''' of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DateTimeOfTxnField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeZoneCodeField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardHolderID() As Integer
            Get
                Return Me.CardHolderIDField
            End Get
            Set
                If (Me.CardHolderIDField.Equals(value) <> true) Then
                    Me.CardHolderIDField = value
                    Me.RaisePropertyChanged("CardHolderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardNumber() As Integer
            Get
                Return Me.CardNumberField
            End Get
            Set
                If (Me.CardNumberField.Equals(value) <> true) Then
                    Me.CardNumberField = value
                    Me.RaisePropertyChanged("CardNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CustomerCode() As Integer
            Get
                Return Me.CustomerCodeField
            End Get
            Set
                If (Me.CustomerCodeField.Equals(value) <> true) Then
                    Me.CustomerCodeField = value
                    Me.RaisePropertyChanged("CustomerCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DateTimeOfTxn() As Date
            Get
                Return Me.DateTimeOfTxnField
            End Get
            Set
                ' The serializer writes DateTimeOfTxn with a marker that depends on Kind: Utc gets
                ' a Z suffix, Local gets an offset, and Unspecified gets no zone information.
                ' TimeZoneCode travels as a separate string that the serializer does not combine
                ' with the date.
                If (Me.DateTimeOfTxnField.Equals(value) <> true) Then
                    Me.DateTimeOfTxnField = value
                    Me.RaisePropertyChanged("DateTimeOfTxn")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeZoneCode() As String
            Get
                Return Me.TimeZoneCodeField
            End Get
            Set
                ' Uses the same reference comparison as the other string setters, so equal text in
                ' a new instance still raises TimeZoneCode.
                If (Object.ReferenceEquals(Me.TimeZoneCodeField, value) <> true) Then
                    Me.TimeZoneCodeField = value
                    Me.RaisePropertyChanged("TimeZoneCode")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Behaves like the reader request, except that the key is ReaderGroupID. Its Name value
    ''' differs, so the serializer treats it as a distinct contract, and one cannot be read where
    ''' the other is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_LastCardTransactionsForAReaderGroupRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_LastCardTransactionsForAReaderGroupRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfTransactionsField As Integer
        
        ''' <summary>
        ''' A plain Integer key with no validation, so 0 and negative numbers pass through
        ''' unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupIDField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfTransactions() As Integer
            Get
                Return Me.NumberOfTransactionsField
            End Get
            Set
                If (Me.NumberOfTransactionsField.Equals(value) <> true) Then
                    Me.NumberOfTransactionsField = value
                    Me.RaisePropertyChanged("NumberOfTransactions")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroupID() As Integer
            Get
                Return Me.ReaderGroupIDField
            End Get
            Set
                If (Me.ReaderGroupIDField.Equals(value) <> true) Then
                    Me.ReaderGroupIDField = value
                    Me.RaisePropertyChanged("ReaderGroupID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries a card holder, card, device, door control unit and node number, plus a
    ''' DoorControlAction value. The class does not check which combinations are filled in, so every
    ''' Integer left unset is sent as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_PCDoorControlRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_PCDoorControlRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceNumberField As Integer
        
        ''' <summary>
        ''' Until set, this field holds the underlying value 0 of the enumeration type, whether or
        ''' not 0 is a named member of it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DoorControlActionField As enPCDoorControlAction
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DoorControlUnitIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NodeIDField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardHolderID() As Integer
            Get
                Return Me.CardHolderIDField
            End Get
            Set
                If (Me.CardHolderIDField.Equals(value) <> true) Then
                    Me.CardHolderIDField = value
                    Me.RaisePropertyChanged("CardHolderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardNumber() As Integer
            Get
                Return Me.CardNumberField
            End Get
            Set
                If (Me.CardNumberField.Equals(value) <> true) Then
                    Me.CardNumberField = value
                    Me.RaisePropertyChanged("CardNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceNumber() As Integer
            Get
                Return Me.DeviceNumberField
            End Get
            Set
                If (Me.DeviceNumberField.Equals(value) <> true) Then
                    Me.DeviceNumberField = value
                    Me.RaisePropertyChanged("DeviceNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DoorControlAction() As enPCDoorControlAction
            Get
                Return Me.DoorControlActionField
            End Get
            Set
                ' Equals on an enumeration boxes both sides and compares the underlying numbers.
                ' Assigning the same member again raises nothing, and two member names that share
                ' one number also count as equal.
                If (Me.DoorControlActionField.Equals(value) <> true) Then
                    Me.DoorControlActionField = value
                    Me.RaisePropertyChanged("DoorControlAction")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DoorControlUnitID() As Integer
            Get
                Return Me.DoorControlUnitIDField
            End Get
            Set
                ' Integer comparison, as in the other numeric setters, so repeated writes of the
                ' same unit number are silent.
                If (Me.DoorControlUnitIDField.Equals(value) <> true) Then
                    Me.DoorControlUnitIDField = value
                    Me.RaisePropertyChanged("DoorControlUnitID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NodeID() As Integer
            Get
                Return Me.NodeIDField
            End Get
            Set
                If (Me.NodeIDField.Equals(value) <> true) Then
                    Me.NodeIDField = value
                    Me.RaisePropertyChanged("NodeID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The event is raised synchronously on the thread that called the setter. If a handler
        ''' throws, the exception propagates out of the property setter after the new value has
        ''' already been stored, so the object keeps the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
