' Defines the request shapes that a web service exchanges as XML: a floor edit, an access code
' edit document, area, floor group and reader group entries, a device rename request and a
' cardholder antipassback request. Each class is a data contract whose contract name and
' namespace, not its class name, decide the XML element it maps to. Each class also keeps any
' elements it does not recognise in ExtensionData, so they can be written out again unchanged.
' Every public data property follows one pattern: the setter stores the value and raises
' PropertyChanged only when the new value differs from the stored one, so bound listeners see only
' real changes. XML_EditAccessCodeDocument is the only type holding others, through arrays of
' areas, floor groups, reader groups and readers. Option Strict Off lets this file make implicit
' narrowing conversions and late-bound calls without compile errors.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Pairs one elevator reader with one floor by integer ID. The Name and Namespace in the
    ''' contract attribute fix the XML identity, so renaming the class leaves the wire format
    ''' unchanged, but editing either string breaks existing clients. DebuggerStepThrough makes the
    ''' debugger step over these trivial members.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditFloor", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_EditFloor
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the serializer read but could not map to a data member. NonSerialized
        ''' keeps this field out of binary serialization, so it survives only XML round trips.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field; the
        ''' field then keeps its default of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ElevatorReaderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorIDField As Integer
        
        ''' <summary>
        ''' The data contract serializer fills this on read and writes its content back on write, so
        ''' newer fields sent by a peer are not lost when the object is passed on. No change event
        ''' is raised here because it is not a data member.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ElevatorReaderID() As Integer
            Get
                Return Me.ElevatorReaderIDField
            End Get
            Set
                ' Integers compare by value, so setting 5 over a stored 5 does nothing, while
                ' setting 7 stores it and raises one event. This keeps listeners from looping when
                ' they write back the value they just received.
                If (Me.ElevatorReaderIDField.Equals(value) <> true) Then
                    Me.ElevatorReaderIDField = value
                    Me.RaisePropertyChanged("ElevatorReaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FloorID() As Integer
            Get
                Return Me.FloorIDField
            End Get
            Set
                If (Me.FloorIDField.Equals(value) <> true) Then
                    Me.FloorIDField = value
                    Me.RaisePropertyChanged("FloorID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners such as data bindings subscribe here; the argument carries only the property
        ''' name, and the new value must be read back from the object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached. When handlers are attached they
            ' run synchronously inside the setter, so a handler that throws makes the assignment
            ' appear to fail even though the field is already updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups everything needed to edit one access code: its ID and name, the owning company ID, an
    ''' edit mode, and arrays of areas, floor groups, reader groups and readers. The data members
    ''' have no explicit order, so the serializer writes them alphabetically: AccessCodeID,
    ''' AccessCodeName, Areas, CompanyID, EditModeEnumerated, FloorGroups, ReaderGroups, Readers.
    ''' Incoming XML must follow that order for the elements to land in these members.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditAccessCodeDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_EditAccessCodeDocument
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessCodeIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessCodeNameField As String
        
        ''' <summary>
        ''' Stays Nothing when the element is absent from the incoming XML, which differs from an
        ''' empty array; code reading Areas must check for Nothing before looping.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AreasField() As XML_EditArea
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Takes the zero value of enEditMode when the element is missing, so absent input and an
        ''' explicit zero member cannot be told apart here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EditModeEnumeratedField As enEditMode
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorGroupsField() As XML_EditFloorGroup
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupsField() As XML_EditReaderGroup
        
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
        
        ''' <summary>
        ''' No EmitDefaultValue setting is given, so a 0 ID is still written to the XML rather than
        ''' omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessCodeID() As Integer
            Get
                Return Me.AccessCodeIDField
            End Get
            Set
                If (Me.AccessCodeIDField.Equals(value) <> true) Then
                    Me.AccessCodeIDField = value
                    Me.RaisePropertyChanged("AccessCodeID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessCodeName() As String
            Get
                Return Me.AccessCodeNameField
            End Get
            Set
                ' Strings compare by reference, not by content. Assigning a new string "Main" over
                ' a stored but separately built "Main" counts as a change and raises the event,
                ' while assigning the very same instance does not.
                If (Object.ReferenceEquals(Me.AccessCodeNameField, value) <> true) Then
                    Me.AccessCodeNameField = value
                    Me.RaisePropertyChanged("AccessCodeName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Areas() As XML_EditArea()
            Get
                Return Me.AreasField
            End Get
            Set
                ' Arrays compare by reference as well. Changing an element inside the stored array
                ' raises no event; only assigning a different array instance, even one with
                ' identical content, does.
                If (Object.ReferenceEquals(Me.AreasField, value) <> true) Then
                    Me.AreasField = value
                    Me.RaisePropertyChanged("Areas")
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
        Public Property EditModeEnumerated() As enEditMode
            Get
                Return Me.EditModeEnumeratedField
            End Get
            Set
                ' The enum value is compared by its underlying value, so reassigning the current
                ' mode raises nothing.
                If (Me.EditModeEnumeratedField.Equals(value) <> true) Then
                    Me.EditModeEnumeratedField = value
                    Me.RaisePropertyChanged("EditModeEnumerated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FloorGroups() As XML_EditFloorGroup()
            Get
                Return Me.FloorGroupsField
            End Get
            Set
                ' Same reference rule as Areas: replacing the array notifies, but editing its
                ' entries in place does not.
                If (Object.ReferenceEquals(Me.FloorGroupsField, value) <> true) Then
                    Me.FloorGroupsField = value
                    Me.RaisePropertyChanged("FloorGroups")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroups() As XML_EditReaderGroup()
            Get
                Return Me.ReaderGroupsField
            End Get
            Set
                ' A Nothing value replacing a stored array is a different reference, so clearing
                ' the list raises the event once; setting Nothing again raises nothing.
                If (Object.ReferenceEquals(Me.ReaderGroupsField, value) <> true) Then
                    Me.ReaderGroupsField = value
                    Me.RaisePropertyChanged("ReaderGroups")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Readers() As XML_EditReader()
            Get
                Return Me.ReadersField
            End Get
            Set
                ' Readers is the last member in alphabetical order and so is the last element
                ' written for this document.
                If (Object.ReferenceEquals(Me.ReadersField, value) <> true) Then
                    Me.ReadersField = value
                    Me.RaisePropertyChanged("Readers")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own PropertyChanged event rather than sharing a base, so
        ''' subscribing to one object never reports changes from the objects in its arrays.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise notifications for properties it adds without
        ''' reaching the event directly, which VB only allows inside the declaring class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Identifies a single area by its ID inside the Areas array of an access code document; an
    ''' omitted element leaves AreaID at 0.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditArea", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_EditArea
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AreaIDField As Integer
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AreaID() As Integer
            Get
                Return Me.AreaIDField
            End Get
            Set
                ' Equal IDs are ignored, so only a real change notifies listeners.
                If (Me.AreaIDField.Equals(value) <> true) Then
                    Me.AreaIDField = value
                    Me.RaisePropertyChanged("AreaID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Links a floor group to a time code by ID. XML_EditReaderGroup has the same shape, but the
    ''' two contract names differ, so XML for one cannot be read as the other.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditFloorGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_EditFloorGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FloorGroupIDField As Integer
        
        ''' <summary>
        ''' A missing TimeCodeID element leaves this at 0, which this class does not distinguish
        ''' from a sent 0.
        ''' </summary>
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
        Public Property FloorGroupID() As Integer
            Get
                Return Me.FloorGroupIDField
            End Get
            Set
                ' Value comparison, as for the other integer IDs: the event fires only when the
                ' stored ID actually changes.
                If (Me.FloorGroupIDField.Equals(value) <> true) Then
                    Me.FloorGroupIDField = value
                    Me.RaisePropertyChanged("FloorGroupID")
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
    ''' Links a reader group to a time code by ID, used in the ReaderGroups array of an access code
    ''' document.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_EditReaderGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_EditReaderGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupIDField As Integer
        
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
        Public Property ReaderGroupID() As Integer
            Get
                Return Me.ReaderGroupIDField
            End Get
            Set
                ' Setting the same ID twice raises the event once, on the first real change.
                If (Me.ReaderGroupIDField.Equals(value) <> true) Then
                    Me.ReaderGroupIDField = value
                    Me.RaisePropertyChanged("ReaderGroupID")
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
    ''' Asks for a device to be renamed, identified by ID and device type together, so the same
    ''' numeric ID can refer to different devices of different types.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_RenameRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_RenameRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceNameField As String
        
        ''' <summary>
        ''' Defaults to the zero value of enDeviceTypes when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceName() As String
            Get
                Return Me.DeviceNameField
            End Get
            Set
                ' As with other strings here, a new instance carrying the same text still raises
                ' the event, so listeners may receive a change with an unchanged name.
                If (Object.ReferenceEquals(Me.DeviceNameField, value) <> true) Then
                    Me.DeviceNameField = value
                    Me.RaisePropertyChanged("DeviceName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' Enum values compare by value, so only a different device type notifies
                ' listeners.
                If (Me.DeviceTypeField.Equals(value) <> true) Then
                    Me.DeviceTypeField = value
                    Me.RaisePropertyChanged("DeviceType")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries a card ID and a reader ID for an antipassback request. Both are plain integers, so a
    ''' missing element reads as 0.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardholderAntipassbackRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class XML_CardholderAntipassbackRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderIDField As Integer
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardID() As Integer
            Get
                Return Me.CardIDField
            End Get
            Set
                ' Value comparison stops duplicate notifications when the same card ID is assigned
                ' again.
                If (Me.CardIDField.Equals(value) <> true) Then
                    Me.CardIDField = value
                    Me.RaisePropertyChanged("CardID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderID() As Integer
            Get
                Return Me.ReaderIDField
            End Get
            Set
                ' Changing the reader ID alone raises one event naming ReaderID; CardID listeners
                ' are not told.
                If (Me.ReaderIDField.Equals(value) <> true) Then
                    Me.ReaderIDField = value
                    Me.RaisePropertyChanged("ReaderID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' As in the other classes, handlers run before the setter returns, so slow or failing
            ' handlers delay or disrupt the assignment that triggered them.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
