' Defines six serializable message types that carry alarm status, device requests, device records,
' command lookups and command lists between this proxy and a remote service. Each class keeps its
' values in private fields that both the data contract serializer, through the public properties,
' and binary serialization, through the fields themselves, can fill. Unknown XML elements are kept
' in an extension object so that a message read and then written again keeps them. Every property
' setter stores the new value and raises PropertyChanged only when the value differs from the
' stored one, so bound views refresh once per real change.
Namespace SMSXmlWebService8
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_AlarmStatus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any XML elements in an incoming message that this contract does not declare, so
        ''' that writing the object out again returns them. Because it is marked NonSerialized,
        ''' binary serialization drops it, and a binary copy loses those extra elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept an older stream that lacks this field;
        ''' the field then keeps its default, the zero value of the enum.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmActionStatusField As enAlarmActionStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        ''' <summary>
        ''' The serializer reads and writes this property, not application code. Browsable(false)
        ''' keeps it out of property grids, and setting it raises no change notification, unlike the
        ''' data members below.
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
        ''' No Name or Order is given, so the XML element is named after the property, and by the
        ''' data contract rules members without an Order are written in alphabetical order. Renaming
        ''' a property changes both the element name and its position on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmActionStatus() As enAlarmActionStatus
            Get
                Return Me.AlarmActionStatusField
            End Get
            Set
                ' Enums are value types, so Equals compares values. Setting the same status twice
                ' raises the event only the first time.
                If (Me.AlarmActionStatusField.Equals(value) <> true) Then
                    Me.AlarmActionStatusField = value
                    Me.RaisePropertyChanged("AlarmActionStatus")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If the element is missing from the message, AlarmID stays 0, because DataMember defaults
        ''' to not required.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmID() As Integer
            Get
                Return Me.AlarmIDField
            End Get
            Set
                ' Changing 5 to 7 stores 7 and raises PropertyChanged with "AlarmID". Assigning 7
                ' again leaves the field alone and raises nothing.
                If (Me.AlarmIDField.Equals(value) <> true) Then
                    Me.AlarmIDField = value
                    Me.RaisePropertyChanged("AlarmID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously on whichever thread runs the setter, including the serializer's
        ''' thread while a message is being read, if handlers are attached by then.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed in must match a property name exactly, because binding listeners match
        ''' on that string. Raising with no handlers attached does nothing in VB. It is Protected so
        ''' that other partial parts or derived classes can raise it for their own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_DeviceRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_DeviceRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps undeclared elements of a device request for the round trip, as in the alarm status
        ''' type, and likewise skips them in binary serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' With the next field this pairs a numeric ID with a device type. Both fall back to 0 when
        ''' the request omits them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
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
        ''' In element order DeviceID comes before DeviceType because alphabetical order decides it,
        ''' not declaration order. Both orders happen to agree here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' Integer Equals compares values, so the event fires only on a real change, for
                ' example 0 to 12.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' An incoming value outside the declared enum members is still stored and compared
                ' by value, because an enum field can hold any value of its underlying type.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Device", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_Device
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension data for a full device record. The declared members below are the five written
        ''' in alphabetical order: CompanyID, DeviceDescription, DeviceID, DeviceType and
        ''' ElevatorReaderID.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Holds Nothing when the description element is absent. Callers that read
        ''' DeviceDescription must allow for that.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ElevatorReaderIDField As Integer
        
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
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' A CompanyID that is absent or zero stays 0, and assigning 0 to a fresh object
                ' raises no event.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceDescription() As String
            Get
                Return Me.DeviceDescriptionField
            End Get
            Set
                ' Strings are compared by reference, not content. Assigning a different String
                ' instance holding the same text raises PropertyChanged, while assigning Nothing
                ' over Nothing or the identical instance does not.
                If (Object.ReferenceEquals(Me.DeviceDescriptionField, value) <> true) Then
                    Me.DeviceDescriptionField = value
                    Me.RaisePropertyChanged("DeviceDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' Same value check as in the request type: an unchanged ID raises nothing.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' Setting DeviceType to the value it already has raises nothing, so listeners
                ' cannot rely on the event to detect a re-send.
                If (Me.DeviceTypeField.Equals(value) <> true) Then
                    Me.DeviceTypeField = value
                    Me.RaisePropertyChanged("DeviceType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' An Integer that defaults to 0 when the element is absent, like the other numeric
        ''' members. The code gives no separate marker for "not set".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ElevatorReaderID() As Integer
            Get
                Return Me.ElevatorReaderIDField
            End Get
            Set
                ' Follows the same change rule: only a different integer stores and notifies.
                If (Me.ElevatorReaderIDField.Equals(value) <> true) Then
                    Me.ElevatorReaderIDField = value
                    Me.RaisePropertyChanged("ElevatorReaderID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_GetDeviceCommandRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_GetDeviceCommandRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension data for a command lookup request, which pairs a command type with the same
        ''' device ID and device type used in the device request.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Declared first because CommandType sorts first alphabetically, which also puts it first
        ''' on the wire.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandTypeField As enCommandType
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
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
        Public Property CommandType() As enCommandType
            Get
                Return Me.CommandTypeField
            End Get
            Set
                ' Enum value comparison: changing the command type from one member to another
                ' raises "CommandType" once.
                If (Me.CommandTypeField.Equals(value) <> true) Then
                    Me.CommandTypeField = value
                    Me.RaisePropertyChanged("CommandType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' The device identity fields here behave the same as in the device request: value
                ' comparison and a default of 0.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' Notifies under "DeviceType". The string must be kept in step if the property is
                ' renamed.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_DeviceCommand", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_DeviceCommand
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension data for a device's command list, which adds an array of XML_Command entries
        ''' to the device identity and description.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' An array with no length rule. It is Nothing when the Commands element is missing and an
        ''' empty array when the element is present with no entries.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandsField() As XML_Command
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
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
        Public Property Commands() As XML_Command()
            Get
                ' Returns the stored array itself, so a caller that changes an element changes
                ' this object's data without any notification.
                Return Me.CommandsField
            End Get
            Set
                ' The array is compared by reference. Assigning a new array with identical
                ' contents raises "Commands", while changing an element inside the current array
                ' raises nothing, because the setter never runs.
                If (Object.ReferenceEquals(Me.CommandsField, value) <> true) Then
                    ' Stores the caller's array as it is; later changes the caller makes to that
                    ' array show through here.
                    Me.CommandsField = value
                    Me.RaisePropertyChanged("Commands")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceDescription() As String
            Get
                Return Me.DeviceDescriptionField
            End Get
            Set
                ' Reference comparison as in XML_Device: equal text in a new instance still counts
                ' as a change.
                If (Object.ReferenceEquals(Me.DeviceDescriptionField, value) <> true) Then
                    Me.DeviceDescriptionField = value
                    Me.RaisePropertyChanged("DeviceDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' Stores and notifies only when the ID differs.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' The enum is compared by value, with the same rules as the other DeviceType
                ' properties.
                If (Me.DeviceTypeField.Equals(value) <> true) Then
                    Me.DeviceTypeField = value
                    Me.RaisePropertyChanged("DeviceType")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each command list instance has its own event, so a change to an XML_Command inside
            ' Commands raises that command's own event, not this one.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Command", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_Command
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension data for a single command entry, the element type of the Commands array.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Alphabetical wire order puts CommandCode first, then CommandDescription, CommandID,
        ''' TailInfoOption and TailStructureNumber.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandCodeField As Integer
        
        ''' <summary>
        ''' Nothing when absent, like the other string members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandIDField As Integer
        
        ''' <summary>
        ''' Text value that stays Nothing when not sent. It is compared by reference in its setter
        ''' like the other strings.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TailInfoOptionField As String
        
        ''' <summary>
        ''' Integer member that defaults to 0 when absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TailStructureNumberField As Integer
        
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
        Public Property CommandCode() As Integer
            Get
                Return Me.CommandCodeField
            End Get
            Set
                ' The code and the ID are separate integers with separate change checks. Setting
                ' one never raises an event for the other.
                If (Me.CommandCodeField.Equals(value) <> true) Then
                    Me.CommandCodeField = value
                    Me.RaisePropertyChanged("CommandCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandDescription() As String
            Get
                Return Me.CommandDescriptionField
            End Get
            Set
                ' Reference check: replacing the description with an equal but distinct string
                ' still raises "CommandDescription".
                If (Object.ReferenceEquals(Me.CommandDescriptionField, value) <> true) Then
                    Me.CommandDescriptionField = value
                    Me.RaisePropertyChanged("CommandDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandID() As Integer
            Get
                Return Me.CommandIDField
            End Get
            Set
                ' Changing CommandID from 3 to 4 raises "CommandID"; setting 4 again does nothing.
                If (Me.CommandIDField.Equals(value) <> true) Then
                    Me.CommandIDField = value
                    Me.RaisePropertyChanged("CommandID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TailInfoOption() As String
            Get
                Return Me.TailInfoOptionField
            End Get
            Set
                ' Assigning Nothing when a string is stored raises the event and clears the field.
                ' Assigning Nothing again raises nothing.
                If (Object.ReferenceEquals(Me.TailInfoOptionField, value) <> true) Then
                    Me.TailInfoOptionField = value
                    Me.RaisePropertyChanged("TailInfoOption")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TailStructureNumber() As Integer
            Get
                Return Me.TailStructureNumberField
            End Get
            Set
                ' Value comparison on the integer, as with the other numeric members.
                If (Me.TailStructureNumberField.Equals(value) <> true) Then
                    Me.TailStructureNumberField = value
                    Me.RaisePropertyChanged("TailStructureNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sends this command instance as the sender, so a handler that watches many commands
            ' can tell which one changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
