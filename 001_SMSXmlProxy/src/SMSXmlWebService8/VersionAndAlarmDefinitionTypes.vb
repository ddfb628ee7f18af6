' Defines five data-contract types that are written to and read from XML: version details, an
' alarm with its command line, a device's alarm definitions, one alarm definition, and a device
' command request. Each class keeps one private field per value and exposes it through an
' Overridable property. Each setter stores the value and raises PropertyChanged only when the new
' value differs from the old one. DataContractSerializer reads and writes the properties marked
' DataMember, using the contract name and namespace in each class's attributes, and it parks
' unrecognized incoming elements in ExtensionData so they survive a read-then-write round trip.
' XML_DeviceAlarmDef nests an array of XML_AlarmDef, and the last three classes share the
' enDeviceTypes enumeration; Option Strict Off allows implicit narrowing conversions and late
' binding anywhere in the file.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Version and build description made only of strings, none of them parsed or checked, so
    ''' MajorVersion "2" and "02" are stored exactly as given. The DataContract Name and Namespace
    ''' fix the XML type the serializer matches, so changing either stops this class from reading or
    ''' writing messages that use the current names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_Version", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_Version
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the serializer found in incoming XML with no matching DataMember.
        ''' NonSerialized keeps it out of the formatter-based serialization that
        ''' SerializableAttribute enables, so only DataContractSerializer carries these extra
        ''' elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this
        ''' field, leaving it at its default; every data field in this file carries the same
        ''' attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BuildLevelField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageVariantField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorVersionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorVersionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OSField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReleaseVersionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhatField As String
        
        ''' <summary>
        ''' DataContractSerializer uses this through IExtensibleDataObject: on read it receives
        ''' unknown elements, and on write they are emitted again. Browsable(False) hides it from
        ''' property grids, and unlike the data properties its setter raises no PropertyChanged.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember with no Name uses the property name as the element name, and with no Order
        ''' the serializer writes members alphabetically. Renaming a property therefore changes both
        ''' its element name and its position in the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property BuildLevel() As String
            Get
                Return Me.BuildLevelField
            End Get
            Set
                ' This compares references, not text. Assigning a different String instance that
                ' holds the same text, such as "12" parsed from two messages, stores it and raises
                ' the event again. Assigning the same instance, or Nothing over Nothing, does
                ' nothing.
                If (Object.ReferenceEquals(Me.BuildLevelField, value) <> true) Then
                    Me.BuildLevelField = value
                    ' The name string must match the property name exactly, because listeners such
                    ' as data bindings look the property up by that name.
                    Me.RaisePropertyChanged("BuildLevel")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property LanguageVariant() As String
            Get
                Return Me.LanguageVariantField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LanguageVariantField, value) <> true) Then
                    Me.LanguageVariantField = value
                    Me.RaisePropertyChanged("LanguageVariant")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property MajorVersion() As String
            Get
                Return Me.MajorVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MajorVersionField, value) <> true) Then
                    Me.MajorVersionField = value
                    Me.RaisePropertyChanged("MajorVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property MinorVersion() As String
            Get
                Return Me.MinorVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MinorVersionField, value) <> true) Then
                    Me.MinorVersionField = value
                    Me.RaisePropertyChanged("MinorVersion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' OS is stored as plain text like the other version members, and no set of allowed values
        ''' is enforced.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property OS() As String
            Get
                Return Me.OSField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OSField, value) <> true) Then
                    Me.OSField = value
                    Me.RaisePropertyChanged("OS")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property ReleaseVersion() As String
            Get
                Return Me.ReleaseVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReleaseVersionField, value) <> true) Then
                    Me.ReleaseVersionField = value
                    Me.RaisePropertyChanged("ReleaseVersion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same store-and-notify pattern as the other string properties; this What belongs to the
        ''' version contract and is separate from the member of the same name in
        ''' XML_AlarmCommandLine.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property What() As String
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
        ''' Handlers run synchronously on whatever thread calls a setter, including the thread on
        ''' which the serializer reads a message.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that a subclass overriding a property can raise the same notification. Each
        ''' class in the file declares its own copy, because none of them shares a base class other
        ''' than Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB's RaiseEvent does nothing when no handler is attached, so setters that run during
            ' deserialization, before anyone subscribes, need no null check.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one alarm with its acknowledgement details, its CommandLine and CommandLineParams
    ''' strings, and company, location and device fields. Value-type members default to zero, False
    ''' or Date.MinValue when the XML omits them, so a missing AlarmID reads as 0 and cannot be told
    ''' apart from an explicit 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmCommandLine", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_AlarmCommandLine
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds Date.MinValue until it is set or read from XML.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckUserNameField As String
        
        ''' <summary>
        ''' Holds enum value 0 until it is set, whether or not 0 is a named member of the enum.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivityCategoryField As enAlarmActivtityCategory
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        ''' <summary>
        ''' AlarmStatus and ActivityCategory are independent values, and setting one never changes
        ''' the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmStatusField As enAlarmStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ColorField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandLineField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandLineParamsField As String
        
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
        
        ''' <summary>
        ''' Typed as who, whose members are not declared in this file; the setter below compares it
        ''' by reference.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhoField As who
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AckDate() As Date
            Get
                Return Me.AckDateField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning a value with the
                ' same ticks but Kind Utc instead of Local therefore counts as equal: the field
                ' keeps its old Kind and no event is raised.
                If (Me.AckDateField.Equals(value) <> true) Then
                    Me.AckDateField = value
                    Me.RaisePropertyChanged("AckDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Acknowledgement user name and AckDate are set independently, so nothing here keeps the
        ''' two consistent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AckUserName() As String
            Get
                Return Me.AckUserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AckUserNameField, value) <> true) Then
                    Me.AckUserNameField = value
                    Me.RaisePropertyChanged("AckUserName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property ActivityCategory() As enAlarmActivtityCategory
            Get
                Return Me.ActivityCategoryField
            End Get
            Set
                ' Enum and numeric setters use value Equals, so assigning the current value again
                ' raises nothing. This differs from the string setters, which compare by
                ' reference.
                If (Me.ActivityCategoryField.Equals(value) <> true) Then
                    Me.ActivityCategoryField = value
                    Me.RaisePropertyChanged("ActivityCategory")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmID() As Integer
            Get
                Return Me.AlarmIDField
            End Get
            Set
                ' AlarmID 0 is both the unset default and a possible real value. Going from 0 to 0
                ' raises nothing, while going from 0 to 17 stores 17 and raises one event.
                If (Me.AlarmIDField.Equals(value) <> true) Then
                    Me.AlarmIDField = value
                    Me.RaisePropertyChanged("AlarmID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmStatus() As enAlarmStatus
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
        
        ''' <summary>
        ''' Color is a bare Integer, and nothing here limits its range or interprets its bits.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Color() As Integer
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
        Public Overridable Property CommandLine() As String
            Get
                Return Me.CommandLineField
            End Get
            Set
                ' CommandLine and CommandLineParams are stored as plain strings that this class
                ' neither splits nor runs. The two setters notify separately, so a listener can
                ' see one of them updated before the other.
                If (Object.ReferenceEquals(Me.CommandLineField, value) <> true) Then
                    Me.CommandLineField = value
                    Me.RaisePropertyChanged("CommandLine")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property CommandLineParams() As String
            Get
                Return Me.CommandLineParamsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CommandLineParamsField, value) <> true) Then
                    Me.CommandLineParamsField = value
                    Me.RaisePropertyChanged("CommandLineParams")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Company() As String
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
        Public Overridable Property CompanyID() As Integer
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
        Public Overridable Property DeviceTypeEnumerated() As enDeviceTypes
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
        Public Overridable Property EventOnly() As Boolean
            Get
                Return Me.EventOnlyField
            End Get
            Set
                ' Boolean compared by value: setting False on a fresh object raises nothing,
                ' because False is already the default.
                If (Me.EventOnlyField.Equals(value) <> true) Then
                    Me.EventOnlyField = value
                    Me.RaisePropertyChanged("EventOnly")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Location() As String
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
        
        ''' <summary>
        ''' Priority is compared by value, so setting 3 over 3 leaves the event silent; no ordering
        ''' or range is applied.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Priority() As Integer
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
        Public Overridable Property What() As String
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
        ''' The brackets escape the When keyword, and both the element name in the XML and the name
        ''' passed to RaisePropertyChanged are plain When.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property [When]() As Date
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
        Public Overridable Property Where() As String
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
        
        ''' <summary>
        ''' Compared by reference like the strings, so assigning a different object with identical
        ''' contents still counts as a change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Who() As who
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
        
        ''' <summary>
        ''' Identical to the helpers in the other classes; a subclass that overrides a property must
        ''' call this itself to keep notifications working.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups a device's ID, type and description with the alarm definitions that belong to it,
    ''' nesting XML_AlarmDef elements inside an Alarms list in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_DeviceAlarmDef", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_DeviceAlarmDef
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Array of alarm definitions. It is Nothing when the XML omits the list, and an empty
        ''' array when the list element is present with no items.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmsField() As XML_AlarmDef
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored array itself, so a caller that changes its elements changes this
        ''' object's contents without going through the setter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Alarms() As XML_AlarmDef()
            Get
                Return Me.AlarmsField
            End Get
            Set
                ' Only replacing the array with a different instance counts as a change. Editing
                ' elements in place, or reassigning the same array after editing it, raises no
                ' event.
                If (Object.ReferenceEquals(Me.AlarmsField, value) <> true) Then
                    Me.AlarmsField = value
                    Me.RaisePropertyChanged("Alarms")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property DeviceDescription() As String
            Get
                Return Me.DeviceDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DeviceDescriptionField, value) <> true) Then
                    Me.DeviceDescriptionField = value
                    Me.RaisePropertyChanged("DeviceDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' DeviceID and DeviceType are separate values, and nothing here checks that they
                ' describe the same device or that Alarms fit either one.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                ' The enum is compared with Equals on its value, so only a different member or
                ' underlying number counts as a change.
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
    ''' One alarm definition made of a numeric code and ID, a description, and an enAlarmMode
    ''' setting. It appears nested in XML_DeviceAlarmDef.Alarms and can also be serialized alone
    ''' under its own contract name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmDef", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_AlarmDef
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmDescriptionField As String
        
        ''' <summary>
        ''' AlarmID and AlarmCode are plain Integers with no range check, so negative numbers and
        ''' Integer.MinValue are stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmModeField As enAlarmMode
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmCode() As Integer
            Get
                Return Me.AlarmCodeField
            End Get
            Set
                ' Value comparison: an Integer set to the value it already holds raises nothing.
                If (Me.AlarmCodeField.Equals(value) <> true) Then
                    Me.AlarmCodeField = value
                    Me.RaisePropertyChanged("AlarmCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmDescription() As String
            Get
                Return Me.AlarmDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AlarmDescriptionField, value) <> true) Then
                    Me.AlarmDescriptionField = value
                    Me.RaisePropertyChanged("AlarmDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmID() As Integer
            Get
                Return Me.AlarmIDField
            End Get
            Set
                If (Me.AlarmIDField.Equals(value) <> true) Then
                    Me.AlarmIDField = value
                    Me.RaisePropertyChanged("AlarmID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property AlarmMode() As enAlarmMode
            Get
                Return Me.AlarmModeField
            End Get
            Set
                If (Me.AlarmModeField.Equals(value) <> true) Then
                    Me.AlarmModeField = value
                    Me.RaisePropertyChanged("AlarmMode")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request to send one command to one device, holding the command code and type, the target
    ''' DeviceID and DeviceType, tail information, and two values: one Integer and one String. Every
    ''' member is optional, so a request read from XML with no elements has zeros, Nothing strings
    ''' and enum value 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_SendDeviceCommandRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_SendDeviceCommandRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandCodeField As Integer
        
        ''' <summary>
        ''' CommandType and CommandCode are set independently, and nothing in this class ties a code
        ''' to a type.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandTypeField As enCommandType
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As enDeviceTypes
        
        ''' <summary>
        ''' An empty string and Nothing are distinct here. The setter compares references, and the
        ''' serializer writes Nothing as a nil element while it writes an empty string as an empty
        ''' element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TailInfoOptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TailStructureNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Value1Field As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Value2Field As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property CommandCode() As Integer
            Get
                Return Me.CommandCodeField
            End Get
            Set
                If (Me.CommandCodeField.Equals(value) <> true) Then
                    Me.CommandCodeField = value
                    Me.RaisePropertyChanged("CommandCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property CommandType() As enCommandType
            Get
                Return Me.CommandTypeField
            End Get
            Set
                If (Me.CommandTypeField.Equals(value) <> true) Then
                    Me.CommandTypeField = value
                    Me.RaisePropertyChanged("CommandType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property DeviceID() As Integer
            Get
                Return Me.DeviceIDField
            End Get
            Set
                ' DeviceID 0 is the unset default, so a request read without a DeviceID element
                ' reaches callers with 0.
                If (Me.DeviceIDField.Equals(value) <> true) Then
                    Me.DeviceIDField = value
                    Me.RaisePropertyChanged("DeviceID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property DeviceType() As enDeviceTypes
            Get
                Return Me.DeviceTypeField
            End Get
            Set
                If (Me.DeviceTypeField.Equals(value) <> true) Then
                    Me.DeviceTypeField = value
                    Me.RaisePropertyChanged("DeviceType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property TailInfoOption() As String
            Get
                Return Me.TailInfoOptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TailInfoOptionField, value) <> true) Then
                    Me.TailInfoOptionField = value
                    Me.RaisePropertyChanged("TailInfoOption")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property TailStructureNumber() As Integer
            Get
                Return Me.TailStructureNumberField
            End Get
            Set
                If (Me.TailStructureNumberField.Equals(value) <> true) Then
                    Me.TailStructureNumberField = value
                    Me.RaisePropertyChanged("TailStructureNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Value1() As Integer
            Get
                Return Me.Value1Field
            End Get
            Set
                ' Value1 and Value2 are independent. A default Value1 of 0 is still written to
                ' XML, because EmitDefaultValue is left at its default of True.
                If (Me.Value1Field.Equals(value) <> true) Then
                    Me.Value1Field = value
                    Me.RaisePropertyChanged("Value1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Overridable Property Value2() As String
            Get
                Return Me.Value2Field
            End Get
            Set
                ' Switching Value2 from "" to Nothing stores Nothing and raises the event, because
                ' the two are different references.
                If (Object.ReferenceEquals(Me.Value2Field, value) <> true) Then
                    Me.Value2Field = value
                    Me.RaisePropertyChanged("Value2")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in the other classes; it runs every attached handler before
        ''' the setter returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
