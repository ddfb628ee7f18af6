' Defines serializable data contracts that a DataContractSerializer-based service can exchange as
' XML: alarm records, and edit requests for reader groups and floor groups. XML_ExtendedAlarm
' nests one XML_Alarm with an array of XML_AlarmKeyFrame wrappers, each holding one byte array.
' The two edit documents each carry a company id, an enEditMode value, a group id and name, and an
' array of member entries. Every class follows one pattern: a private backing field per data
' member, a setter that writes the field and raises PropertyChanged only when the new value
' differs, and an ExtensionData slot that keeps undeclared XML elements. No class validates its
' values, so range and null rules belong to the code that fills or reads them.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Wraps one alarm together with its key-frame blocks so both travel in a single message. The
    ''' contract Name and Namespace are set explicitly, so renaming the VB class leaves the XML
    ''' element names unchanged. Changing either attribute value, however, would stop matching peers
    ''' that still use the old contract. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_ExtendedAlarm", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_ExtendedAlarm
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements that arrived during deserialization but match no declared data
        ''' member, so re-serializing the object writes them back instead of dropping them. The data
        ''' contract serializer fills it through the ExtensionData property. NonSerialized keeps it
        ''' out of the binary serialization path that the Serializable attribute enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary stream that lacks this field still deserialize, leaving
        ''' Nothing here. On the XML side the DataMember is not marked IsRequired, so a message
        ''' without an Alarm element also leaves this Nothing, and readers must check before
        ''' dereferencing it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmField As XML_Alarm
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmKeyFrameField() As XML_AlarmKeyFrame
        
        ''' <summary>
        ''' The serializer reads and writes this property itself, and the setter raises no
        ''' PropertyChanged, so round-tripping unknown members never notifies listeners.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sits on the property rather than the field, so the serializer goes through
        ''' this setter when reading a message. Each incoming member therefore passes the equality
        ''' check and may raise PropertyChanged, though a freshly created instance has no handlers
        ''' attached yet.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Alarm() As XML_Alarm
            Get
                Return Me.AlarmField
            End Get
            Set
                ' Reference comparison: assigning the very instance already held does nothing,
                ' while assigning a different XML_Alarm whose values are all equal still replaces
                ' the field and notifies. Assigning Nothing when the field already holds Nothing
                ' is also a no-op.
                If (Object.ReferenceEquals(Me.AlarmField, value) <> true) Then
                    Me.AlarmField = value
                    Me.RaisePropertyChanged("Alarm")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The getter hands out the stored array itself, so a caller that replaces an element in
        ''' place changes this object without any PropertyChanged. Only assigning a different array
        ''' instance takes the notifying path of the setter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmKeyFrame() As XML_AlarmKeyFrame()
            Get
                Return Me.AlarmKeyFrameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AlarmKeyFrameField, value) <> true) Then
                    Me.AlarmKeyFrameField = value
                    Me.RaisePropertyChanged("AlarmKeyFrame")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously on the caller's thread from each data-member setter, after the
        ''' backing field already holds the new value, so a handler that reads the property sees the
        ''' update.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters can call this freely,
        ''' including while the serializer populates a fresh instance. The property name is passed
        ''' as a literal, so renaming a property also requires changing its string, or bound
        ''' listeners will watch a name that no longer exists.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the fields of a single alarm record. No DataMember sets an Order, so the serializer
    ''' writes elements in alphabetical order of member name, which the field list below mirrors. A
    ''' newly added member is placed on the wire by its name, not by its position in the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Alarm", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_Alarm
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Date is a value type, so an AckDate absent from an incoming message reads as
        ''' Date.MinValue rather than Nothing. Code that needs to know whether a date was sent has
        ''' to compare against Date.MinValue instead of testing for Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckUserNameField As String
        
        ''' <summary>
        ''' An enum member missing from a message stays at underlying value 0, whether or not
        ''' enAlarmActivtityCategory names a member for 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivityCategoryField As enAlarmActivtityCategory
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmStatusField As enAlarmStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ColorField As Integer
        
        ''' <summary>
        ''' Company text and CompanyID are stored and notified independently, and nothing here keeps
        ''' the two consistent with each other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeEnumeratedField As enDeviceTypes
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventOnlyField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LocationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriorityField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhatField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhenField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhereField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhoField As who
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AckDate() As Date
            Get
                Return Me.AckDateField
            End Get
            Set
                ' Date.Equals compares only the tick count and ignores Kind. Assigning a UTC value
                ' with the same ticks as a stored local value, or the reverse, therefore neither
                ' updates the field nor raises PropertyChanged, and the old Kind stays.
                If (Me.AckDateField.Equals(value) <> true) Then
                    Me.AckDateField = value
                    Me.RaisePropertyChanged("AckDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AckUserName() As String
            Get
                Return Me.AckUserNameField
            End Get
            Set
                ' Strings are compared by reference, not by content. Setting a new String instance
                ' equal to the current text, say a freshly read "A1" over an existing "A1", still
                ' rewrites the field and raises PropertyChanged, so listeners may get
                ' notifications with no visible change.
                If (Object.ReferenceEquals(Me.AckUserNameField, value) <> true) Then
                    Me.AckUserNameField = value
                    Me.RaisePropertyChanged("AckUserName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivityCategory() As enAlarmActivtityCategory
            Get
                Return Me.ActivityCategoryField
            End Get
            Set
                ' Equals on an enum boxes the value and compares type and underlying number, so
                ' only a different member value triggers the update.
                If (Me.ActivityCategoryField.Equals(value) <> true) Then
                    Me.ActivityCategoryField = value
                    Me.RaisePropertyChanged("ActivityCategory")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmID() As Integer
            Get
                Return Me.AlarmIDField
            End Get
            Set
                ' Integer Equals is value equality: setting AlarmID from 7 to 7 is silent, while
                ' setting it from 7 to 8 writes the field and notifies.
                If (Me.AlarmIDField.Equals(value) <> true) Then
                    Me.AlarmIDField = value
                    Me.RaisePropertyChanged("AlarmID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmStatus() As enAlarmStatus
            Get
                Return Me.AlarmStatusField
            End Get
            Set
                If (Me.AlarmStatusField.Equals(value) <> true) Then
                    Me.AlarmStatusField = value
                    Me.RaisePropertyChanged("AlarmStatus")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Color() As Integer
            Get
                Return Me.ColorField
            End Get
            Set
                If (Me.ColorField.Equals(value) <> true) Then
                    Me.ColorField = value
                    Me.RaisePropertyChanged("Color")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Company() As String
            Get
                Return Me.CompanyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompanyField, value) <> true) Then
                    Me.CompanyField = value
                    Me.RaisePropertyChanged("Company")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceTypeEnumerated() As enDeviceTypes
            Get
                Return Me.DeviceTypeEnumeratedField
            End Get
            Set
                If (Me.DeviceTypeEnumeratedField.Equals(value) <> true) Then
                    Me.DeviceTypeEnumeratedField = value
                    Me.RaisePropertyChanged("DeviceTypeEnumerated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EventOnly() As Boolean
            Get
                Return Me.EventOnlyField
            End Get
            Set
                If (Me.EventOnlyField.Equals(value) <> true) Then
                    Me.EventOnlyField = value
                    Me.RaisePropertyChanged("EventOnly")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Location() As String
            Get
                Return Me.LocationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LocationField, value) <> true) Then
                    Me.LocationField = value
                    Me.RaisePropertyChanged("Location")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Priority() As Integer
            Get
                Return Me.PriorityField
            End Get
            Set
                If (Me.PriorityField.Equals(value) <> true) Then
                    Me.PriorityField = value
                    Me.RaisePropertyChanged("Priority")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property What() As String
            Get
                Return Me.WhatField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WhatField, value) <> true) Then
                    Me.WhatField = value
                    Me.RaisePropertyChanged("What")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When is a reserved word in Visual Basic, hence the brackets. The data member, the XML
        ''' element and the string passed to RaisePropertyChanged are all still the plain name When.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [When]() As Date
            Get
                Return Me.WhenField
            End Get
            Set
                If (Me.WhenField.Equals(value) <> true) Then
                    Me.WhenField = value
                    Me.RaisePropertyChanged("When")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Where() As String
            Get
                Return Me.WhereField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WhereField, value) <> true) Then
                    Me.WhereField = value
                    Me.RaisePropertyChanged("Where")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Who() As who
            Get
                Return Me.WhoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WhoField, value) <> true) Then
                    Me.WhoField = value
                    Me.RaisePropertyChanged("Who")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps a single byte array; XML_ExtendedAlarm holds an array of these wrappers. The data
    ''' contract serializer writes a Byte array as one base64 text element, so each frame grows to
    ''' about four thirds of its byte count on the wire: 3000 bytes become 4000 characters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmKeyFrame", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_AlarmKeyFrame
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmKeyFrameField() As Byte
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This member shares the name AlarmKeyFrame with the array member of XML_ExtendedAlarm. In
        ''' XML, the outer AlarmKeyFrame element therefore contains XML_AlarmKeyFrame items, and
        ''' each item holds an inner AlarmKeyFrame element with the base64 text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmKeyFrame() As Byte()
            Get
                Return Me.AlarmKeyFrameField
            End Get
            Set
                ' Reference check only: refilling the same buffer with new bytes and assigning it
                ' again raises no PropertyChanged, because the instance is unchanged.
                If (Object.ReferenceEquals(Me.AlarmKeyFrameField, value) <> true) Then
                    Me.AlarmKeyFrameField = value
                    Me.RaisePropertyChanged("AlarmKeyFrame")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes a requested edit to one reader group: the company, the group id and name, the
    ''' enEditMode value chosen by the sender, and the readers listed in Readers. The class only
    ''' carries these values; any meaning of an edit mode is applied by the code that consumes the
    ''' document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditReaderGroupDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_EditReaderGroupDocument
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' When a message omits this element, it is read as underlying value 0, which is
        ''' indistinguishable from a sender that explicitly chose the member with value 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EditModeEnumeratedField As enEditMode
        
        ''' <summary>
        ''' Defaults to 0 when the element is missing, so an omitted id cannot be told apart from an
        ''' explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupNameField As String
        
        ''' <summary>
        ''' Stays Nothing when the message omits Readers, so code that loops over the array needs a
        ''' null check first.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReadersField() As XML_EditReader
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EditModeEnumerated() As enEditMode
            Get
                Return Me.EditModeEnumeratedField
            End Get
            Set
                If (Me.EditModeEnumeratedField.Equals(value) <> true) Then
                    Me.EditModeEnumeratedField = value
                    Me.RaisePropertyChanged("EditModeEnumerated")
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroupName() As String
            Get
                Return Me.ReaderGroupNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReaderGroupNameField, value) <> true) Then
                    Me.ReaderGroupNameField = value
                    Me.RaisePropertyChanged("ReaderGroupName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Readers() As XML_EditReader()
            Get
                Return Me.ReadersField
            End Get
            Set
                ' As with every array member here, only a new array instance notifies; editing
                ' elements of the current array in place is silent.
                If (Object.ReferenceEquals(Me.ReadersField, value) <> true) Then
                    Me.ReadersField = value
                    Me.RaisePropertyChanged("Readers")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs one reader id with one time code id, and a reader group document holds an array of
    ''' these. Both values default to 0 when absent from a message, and no check ties either id to
    ''' an existing record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditReader", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_EditReader
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeCodeIDField As Integer
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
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
        Public Property TimeCodeID() As Integer
            Get
                Return Me.TimeCodeIDField
            End Get
            Set
                If (Me.TimeCodeIDField.Equals(value) <> true) Then
                    Me.TimeCodeIDField = value
                    Me.RaisePropertyChanged("TimeCodeID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as XML_EditReaderGroupDocument but for a floor group, with entries of type
    ''' XML_EditFloor. The two classes share no base type, so a change to one contract has to be
    ''' repeated by hand in the other if the two are to stay aligned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditFloorGroupDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute()>  _
    Public Class XML_EditFloorGroupDocument
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EditModeEnumeratedField As enEditMode
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorGroupIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorGroupNameField As String
        
        ''' <summary>
        ''' Nothing when the message has no Floors element, the same way Readers behaves in the
        ''' reader group document.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorsField() As XML_EditFloor
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EditModeEnumerated() As enEditMode
            Get
                Return Me.EditModeEnumeratedField
            End Get
            Set
                If (Me.EditModeEnumeratedField.Equals(value) <> true) Then
                    Me.EditModeEnumeratedField = value
                    Me.RaisePropertyChanged("EditModeEnumerated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FloorGroupID() As Integer
            Get
                Return Me.FloorGroupIDField
            End Get
            Set
                If (Me.FloorGroupIDField.Equals(value) <> true) Then
                    Me.FloorGroupIDField = value
                    Me.RaisePropertyChanged("FloorGroupID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FloorGroupName() As String
            Get
                Return Me.FloorGroupNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FloorGroupNameField, value) <> true) Then
                    Me.FloorGroupNameField = value
                    Me.RaisePropertyChanged("FloorGroupName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns the stored array itself, so callers share it with this object, and an
        ''' in-place element change raises no PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Floors() As XML_EditFloor()
            Get
                Return Me.FloorsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FloorsField, value) <> true) Then
                    Me.FloorsField = value
                    Me.RaisePropertyChanged("Floors")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected rather than private, so a subclass can raise the event for its own properties.
        ''' Each class declares its own copy because the classes share no common base beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
