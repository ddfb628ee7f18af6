' Defines request and lookup data contracts that carry device types, companies, command types,
' alarm searches and card holder searches as XML to and from a service. Each class keeps its
' values in private fields and exposes them through properties that the serializer reads and
' writes. Unknown XML members are kept in ExtensionData so they survive a read and write round
' trip. Every setter stores the new value and raises PropertyChanged only when the value differs.
' Data binding and other listeners therefore see edits, including those the serializer makes while
' filling an object.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


Namespace SMSXmlWebService8
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_DeviceType", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_DeviceType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of formatter serialization, which the Serializable
        ''' attribute enables. Members the data contract serializer could not map are held here and
        ''' are still written back out on the XML path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter read an older stream that lacks this field without
        ''' failing; the field then keeps its default, Nothing for a string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeDescriptionField As String
        
        ''' <summary>
        ''' If TypeID is never set, it holds the enum member whose underlying value is zero. That
        ''' value is still sent, because the DataMember has no EmitDefaultValue setting.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeIDField As enDeviceTypes
        
        ''' <summary>
        ''' Browsable(false) hides this property in designers and property grids, but it is still an
        ''' interface member. The data contract serializer sets it while reading and reads it while
        ''' writing.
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
        ''' With no Order set, the data contract serializer writes members in alphabetical order, so
        ''' TypeDescription comes before TypeID on the wire. The contract Name and Namespace above
        ''' must match the service for these members to map.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TypeDescription() As String
            Get
                Return Me.TypeDescriptionField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. Assigning a new string with the
                ' same characters still stores it and raises the event, while Nothing over Nothing
                ' raises nothing.
                If (Object.ReferenceEquals(Me.TypeDescriptionField, value) <> true) Then
                    Me.TypeDescriptionField = value
                    Me.RaisePropertyChanged("TypeDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer calls this setter while reading, so PropertyChanged fires during
        ''' deserialization. It reaches only handlers attached to an object that already exists.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TypeID() As enDeviceTypes
            Get
                Return Me.TypeIDField
            End Get
            Set
                ' Enum Equals compares underlying values, so setting the same member again does
                ' not raise the event.
                If (Me.TypeIDField.Equals(value) <> true) Then
                    Me.TypeIDField = value
                    Me.RaisePropertyChanged("TypeID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners run in order on the thread that called the setter. An exception from a
        ''' listener leaves the setter after the field has already been updated.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class or another part of this partial class can signal changes
        ''' for its own properties. In VB, RaiseEvent does nothing when no handler is attached, so
        ''' no null check is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Company", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_Company
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A missing CompanyDescription element leaves Nothing here, so readers must treat Nothing
        ''' and an empty string as separate cases.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyDescriptionField As String
        
        ''' <summary>
        ''' Integer defaults to 0, and 0 is written like any other ID. A receiver cannot tell "not
        ''' set" from an ID of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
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
        Public Property CompanyDescription() As String
            Get
                Return Me.CompanyDescriptionField
            End Get
            Set
                ' Same instance-based check as the other string setters: a freshly built but equal
                ' string raises the event again.
                If (Object.ReferenceEquals(Me.CompanyDescriptionField, value) <> true) Then
                    Me.CompanyDescriptionField = value
                    Me.RaisePropertyChanged("CompanyDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer Equals compares values. Setting 7 when 7 is already stored is ignored,
                ' while 7 then 8 stores 8 and raises CompanyID once.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CommandType", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_CommandType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A missing CommandDescription element leaves Nothing in this field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandDescriptionField As String
        
        ''' <summary>
        ''' Zero-valued enum default, as with the other enum fields, so an unset CommandType is sent
        ''' as that member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandTypeField As enCommandType
        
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
        Public Property CommandDescription() As String
            Get
                Return Me.CommandDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CommandDescriptionField, value) <> true) Then
                    Me.CommandDescriptionField = value
                    Me.RaisePropertyChanged("CommandDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The wire name of this member is CommandType, the same as the property, because the
        ''' DataMember gives no Name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandType() As enCommandType
            Get
                Return Me.CommandTypeField
            End Get
            Set
                ' Same value-based check as the other enum setters, so an unchanged command type
                ' raises no event.
                If (Me.CommandTypeField.Equals(value) <> true) Then
                    Me.CommandTypeField = value
                    Me.RaisePropertyChanged("CommandType")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_AlarmRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any elements a newer service adds to this search request, so passing the object
        ''' through here does not drop them.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmSearchMethodField As enAlarmSearchMethod
        
        ''' <summary>
        ''' Date defaults to Date.MinValue, midnight of 1 January 0001. This value is serialized
        ''' like any other date unless a caller sets one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchAlarmDateTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchAlarmDeviceTypeField As enDeviceTypes
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchAlarmStatusField As enAlarmStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchAlarmTextField As String
        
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
        ''' Alphabetical wire order puts AlarmSearchMethod first, then the SearchAlarm members in
        ''' name order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmSearchMethod() As enAlarmSearchMethod
            Get
                Return Me.AlarmSearchMethodField
            End Get
            Set
                If (Me.AlarmSearchMethodField.Equals(value) <> true) Then
                    Me.AlarmSearchMethodField = value
                    Me.RaisePropertyChanged("AlarmSearchMethod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchAlarmDateTime() As Date
            Get
                Return Me.SearchAlarmDateTimeField
            End Get
            Set
                ' Date Equals compares ticks only and ignores Kind. A UTC value with the same
                ' ticks as a stored local value counts as equal, so neither the field nor its Kind
                ' changes and no event is raised.
                If (Me.SearchAlarmDateTimeField.Equals(value) <> true) Then
                    Me.SearchAlarmDateTimeField = value
                    Me.RaisePropertyChanged("SearchAlarmDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchAlarmDeviceType() As enDeviceTypes
            Get
                Return Me.SearchAlarmDeviceTypeField
            End Get
            Set
                ' Enum compare by underlying value. An integer cast to the enum that matches no
                ' named member is still stored and raised when it differs.
                If (Me.SearchAlarmDeviceTypeField.Equals(value) <> true) Then
                    Me.SearchAlarmDeviceTypeField = value
                    Me.RaisePropertyChanged("SearchAlarmDeviceType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchAlarmStatus() As enAlarmStatus
            Get
                Return Me.SearchAlarmStatusField
            End Get
            Set
                If (Me.SearchAlarmStatusField.Equals(value) <> true) Then
                    Me.SearchAlarmStatusField = value
                    Me.RaisePropertyChanged("SearchAlarmStatus")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchAlarmText() As String
            Get
                Return Me.SearchAlarmTextField
            End Get
            Set
                ' Instance compare, as with the other strings. Clearing the text with Nothing
                ' raises the event once; a second Nothing raises nothing.
                If (Object.ReferenceEquals(Me.SearchAlarmTextField, value) <> true) Then
                    Me.SearchAlarmTextField = value
                    Me.RaisePropertyChanged("SearchAlarmText")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardHolderRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Partial Public Class XML_CardHolderRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Both this and InactiveDateTime default to Date.MinValue. No check here requires the
        ''' active date to come before the inactive date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateTimeField As Date
        
        ''' <summary>
        ''' The array reference is stored as given, so the caller and this object share the same
        ''' elements.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArgumentsField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveDateTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeCardAccessRightsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeCardDataField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeImageDataField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludePersonalDataField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchCardStatusField As enSearchCardStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchMethodField As enSearchMethod
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchOperandField As enSearchMethod
        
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
        ''' Date compare by ticks, so a value that differs only in Kind from the stored one is
        ''' treated as unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActiveDateTime() As Date
            Get
                Return Me.ActiveDateTimeField
            End Get
            Set
                If (Me.ActiveDateTimeField.Equals(value) <> true) Then
                    Me.ActiveDateTimeField = value
                    Me.RaisePropertyChanged("ActiveDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Arguments() As String()
            Get
                Return Me.ArgumentsField
            End Get
            Set
                ' Only a different array instance counts as a change. Editing elements of the
                ' stored array, or assigning it again after editing, raises no event.
                If (Object.ReferenceEquals(Me.ArgumentsField, value) <> true) Then
                    Me.ArgumentsField = value
                    Me.RaisePropertyChanged("Arguments")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InactiveDateTime() As Date
            Get
                Return Me.InactiveDateTimeField
            End Get
            Set
                If (Me.InactiveDateTimeField.Equals(value) <> true) Then
                    Me.InactiveDateTimeField = value
                    Me.RaisePropertyChanged("InactiveDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IncludeCardAccessRights() As Boolean
            Get
                Return Me.IncludeCardAccessRightsField
            End Get
            Set
                ' Boolean compare. Flipping False to True raises IncludeCardAccessRights once, and
                ' setting True again does nothing.
                If (Me.IncludeCardAccessRightsField.Equals(value) <> true) Then
                    Me.IncludeCardAccessRightsField = value
                    Me.RaisePropertyChanged("IncludeCardAccessRights")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The four Include flags are separate members and all default to False. An untouched
        ''' request sends all four as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IncludeCardData() As Boolean
            Get
                Return Me.IncludeCardDataField
            End Get
            Set
                If (Me.IncludeCardDataField.Equals(value) <> true) Then
                    Me.IncludeCardDataField = value
                    Me.RaisePropertyChanged("IncludeCardData")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IncludeImageData() As Boolean
            Get
                Return Me.IncludeImageDataField
            End Get
            Set
                If (Me.IncludeImageDataField.Equals(value) <> true) Then
                    Me.IncludeImageDataField = value
                    Me.RaisePropertyChanged("IncludeImageData")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IncludePersonalData() As Boolean
            Get
                Return Me.IncludePersonalDataField
            End Get
            Set
                If (Me.IncludePersonalDataField.Equals(value) <> true) Then
                    Me.IncludePersonalDataField = value
                    Me.RaisePropertyChanged("IncludePersonalData")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchCardStatus() As enSearchCardStatus
            Get
                Return Me.SearchCardStatusField
            End Get
            Set
                If (Me.SearchCardStatusField.Equals(value) <> true) Then
                    Me.SearchCardStatusField = value
                    Me.RaisePropertyChanged("SearchCardStatus")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SearchMethod and SearchOperand both take enSearchMethod values, and each keeps its own
        ''' field and its own change event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchMethod() As enSearchMethod
            Get
                Return Me.SearchMethodField
            End Get
            Set
                If (Me.SearchMethodField.Equals(value) <> true) Then
                    Me.SearchMethodField = value
                    Me.RaisePropertyChanged("SearchMethod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchOperand() As enSearchMethod
            Get
                Return Me.SearchOperandField
            End Get
            Set
                ' Same enum value check as SearchMethod, so setting both to the same member raises
                ' one event for each property.
                If (Me.SearchOperandField.Equals(value) <> true) Then
                    Me.SearchOperandField = value
                    Me.RaisePropertyChanged("SearchOperand")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' One event serves all ten data properties. Listeners tell them apart by PropertyName in
        ''' the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Takes the property name as a plain string, so renaming a property also needs its literal
        ''' changed in that setter, or listeners will watch a stale name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
