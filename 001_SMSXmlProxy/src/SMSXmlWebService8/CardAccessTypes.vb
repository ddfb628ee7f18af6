' Defines five data-contract classes that carry card intrusion area, personal data, card reader
' group, card reader and alarm clear request records as XML, all under the same contract
' namespace. Each class keeps its values in private fields and exposes them through properties
' marked as data members. Each setter stores a value and raises PropertyChanged only when the new
' value differs from the stored one. Each class also keeps an ExtensionDataObject, so elements
' that arrive but match no member are held and written back on the next write. The classes share
' no state with one another, and XML_AlarmClearRequest depends on the enAlarmAction type for its
' action member.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace SMSXmlWebService8

    '''<summary>
    '''Information CardIntrusionArea
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardIntrusionArea", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardIntrusionArea
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements of an incoming message that match no data member of
        ''' XML_CardIntrusionArea, so a read-then-write through DataContractSerializer keeps them.
        ''' It is NonSerialized, so runtime serialization through the Serializable attribute skips
        ''' it, and that path drops the unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets runtime deserialization accept a stream that lacks this field, which
        ''' then keeps its default. The same applies to every field below: Integer 0, Boolean False,
        ''' Date at Date.MinValue and String Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessIDField As Integer
        
        ''' <summary>
        ''' The serializer writes this value through ActiveDate as a date-time element. An unset
        ''' value goes out as Date.MinValue rather than being left out, because the data member does
        ''' not turn off emitting default values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateField As Date
        
        ''' <summary>
        ''' Starts as Nothing. The AreaDescription setter compares references rather than text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AreaDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AreaIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EnabledField As Boolean
        
        ''' <summary>
        ''' ActiveDate and InactiveDate are stored independently, and nothing in this class keeps
        ''' one before the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValidField As Boolean
        
        ''' <summary>
        ''' Browsable(False) hides this property from property grids, but the serializer still reads
        ''' and writes it through IExtensibleDataObject. Unlike the other setters, its setter has no
        ''' change check and raises no event.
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
        ''' Because DataMember gives no Name, the XML element is named after the property. Because
        ''' it gives no Order, members are written in alphabetical order. Renaming AccessID
        ''' therefore changes both the element name and its position, and the other side would no
        ''' longer match it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessID() As Integer
            Get
                Return Me.AccessIDField
            End Get
            Set
                ' Integer.Equals compares values, so setting 5 over a stored 5 returns without an
                ' event, while 5 to 6 stores the value and notifies. The test against true is
                ' simply a negation of the Boolean result.
                If (Me.AccessIDField.Equals(value) <> true) Then
                    Me.AccessIDField = value
                    ' The event is raised after the field is written, so a handler that reads
                    ' AccessID already sees the new value.
                    Me.RaisePropertyChanged("AccessID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActiveDate() As Date
            Get
                Return Me.ActiveDateField
            End Get
            Set
                ' Date.Equals compares ticks and ignores Kind. Assigning the same instant with a
                ' different Kind, Local instead of Utc, counts as no change: the old value and its
                ' Kind stay stored and no event fires.
                If (Me.ActiveDateField.Equals(value) <> true) Then
                    Me.ActiveDateField = value
                    Me.RaisePropertyChanged("ActiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AreaDescription() As String
            Get
                Return Me.AreaDescriptionField
            End Get
            Set
                ' String setters test reference identity, not content. If the field holds "AB" and
                ' the value is built at run time as "A" & "B", the two are different instances, so
                ' the field is replaced and PropertyChanged fires even though the text is equal.
                ' Assigning Nothing when the field is already Nothing does nothing.
                If (Object.ReferenceEquals(Me.AreaDescriptionField, value) <> true) Then
                    Me.AreaDescriptionField = value
                    Me.RaisePropertyChanged("AreaDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AreaID() As Integer
            Get
                Return Me.AreaIDField
            End Get
            Set
                ' Same value check as AccessID. An AreaID of 0 is also what an element missing
                ' from the message leaves behind, so 0 alone does not show whether the sender
                ' supplied it.
                If (Me.AreaIDField.Equals(value) <> true) Then
                    Me.AreaIDField = value
                    Me.RaisePropertyChanged("AreaID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardID() As Integer
            Get
                Return Me.CardIDField
            End Get
            Set
                ' Unchanged CardID values are ignored; any different Integer is stored and
                ' reported as "CardID".
                If (Me.CardIDField.Equals(value) <> true) Then
                    Me.CardIDField = value
                    Me.RaisePropertyChanged("CardID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Same change-only rule, reported under the name "CompanyID".
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Enabled() As Boolean
            Get
                Return Me.EnabledField
            End Get
            Set
                ' Boolean.Equals: setting True over True raises nothing, while False to True
                ' stores the value and raises "Enabled".
                If (Me.EnabledField.Equals(value) <> true) Then
                    Me.EnabledField = value
                    Me.RaisePropertyChanged("Enabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InactiveDate() As Date
            Get
                Return Me.InactiveDateField
            End Get
            Set
                ' Same Kind-ignoring Date comparison as ActiveDate applies here.
                If (Me.InactiveDateField.Equals(value) <> true) Then
                    Me.InactiveDateField = value
                    Me.RaisePropertyChanged("InactiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Valid() As Boolean
            Get
                Return Me.ValidField
            End Get
            Set
                ' Valid and Enabled are separate flags, and neither setter changes the other.
                If (Me.ValidField.Equals(value) <> true) Then
                    Me.ValidField = value
                    Me.RaisePropertyChanged("Valid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When no handler is attached, RaiseEvent does nothing, so objects created by callers or
        ''' filled by the serializer work without any subscriber.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter in this class notifies through this method, so the string passed must match
        ''' the property name exactly for binding code that looks up properties by name. It is
        ''' Protected so that a derived class can report its own properties, and it passes Me as the
        ''' sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''PersonalData class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_PersonalData", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_PersonalData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XML_PersonalData pairs a Title string and a Data string with a PersonalDataID. Its
        ''' extension data field has the same role and the same NonSerialized effect as in
        ''' XML_CardIntrusionArea.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stays Nothing until it is set or read from a message that contains it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PersonalDataIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TitleField As String
        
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
        Public Property Data() As String
            Get
                Return Me.DataField
            End Get
            Set
                ' Reference comparison, as in AreaDescription, so an equal but separately built
                ' string still raises "Data".
                If (Object.ReferenceEquals(Me.DataField, value) <> true) Then
                    Me.DataField = value
                    Me.RaisePropertyChanged("Data")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PersonalDataID() As Integer
            Get
                Return Me.PersonalDataIDField
            End Get
            Set
                ' Integer value check: the same ID assigned twice raises the event only the first
                ' time it differs.
                If (Me.PersonalDataIDField.Equals(value) <> true) Then
                    Me.PersonalDataIDField = value
                    Me.RaisePropertyChanged("PersonalDataID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Title() As String
            Get
                Return Me.TitleField
            End Get
            Set
                ' Title and Data are independent, and setting one never raises the other's name.
                If (Object.ReferenceEquals(Me.TitleField, value) <> true) Then
                    Me.TitleField = value
                    Me.RaisePropertyChanged("Title")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same notification event as the other classes, with no handlers by default.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Sole raise point for this class. The name must match a property of XML_PersonalData.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Information CardReaderGroup
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardReaderGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardReaderGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XML_CardReaderGroup has the same shape as XML_CardIntrusionArea, with reader group and
        ''' time code pairs in place of the area pair. Its extension data field is NonSerialized for
        ''' the same reason.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EnabledField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupDescriptionField As String
        
        ''' <summary>
        ''' Defaults to 0 when the element is absent from the message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupIDField As Integer
        
        ''' <summary>
        ''' TimeCodeDescription and TimeCodeID are set separately, and nothing here keeps the
        ''' description matching the ID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeCodeDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeCodeIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValidField As Boolean
        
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
        Public Property AccessID() As Integer
            Get
                Return Me.AccessIDField
            End Get
            Set
                ' Change-only rule on the Integer value, as in the other classes.
                If (Me.AccessIDField.Equals(value) <> true) Then
                    Me.AccessIDField = value
                    Me.RaisePropertyChanged("AccessID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActiveDate() As Date
            Get
                Return Me.ActiveDateField
            End Get
            Set
                ' Date comparison ignores Kind, so an equal instant in another Kind leaves the
                ' stored value alone.
                If (Me.ActiveDateField.Equals(value) <> true) Then
                    Me.ActiveDateField = value
                    Me.RaisePropertyChanged("ActiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardID() As Integer
            Get
                Return Me.CardIDField
            End Get
            Set
                If (Me.CardIDField.Equals(value) <> true) Then
                    Me.CardIDField = value
                    Me.RaisePropertyChanged("CardID")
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
        Public Property Enabled() As Boolean
            Get
                Return Me.EnabledField
            End Get
            Set
                If (Me.EnabledField.Equals(value) <> true) Then
                    Me.EnabledField = value
                    Me.RaisePropertyChanged("Enabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InactiveDate() As Date
            Get
                Return Me.InactiveDateField
            End Get
            Set
                If (Me.InactiveDateField.Equals(value) <> true) Then
                    Me.InactiveDateField = value
                    Me.RaisePropertyChanged("InactiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroupDescription() As String
            Get
                Return Me.ReaderGroupDescriptionField
            End Get
            Set
                ' Compares references, so equal text held in a new String instance still replaces
                ' the field and raises the event.
                If (Object.ReferenceEquals(Me.ReaderGroupDescriptionField, value) <> true) Then
                    Me.ReaderGroupDescriptionField = value
                    Me.RaisePropertyChanged("ReaderGroupDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroupID() As Integer
            Get
                Return Me.ReaderGroupIDField
            End Get
            Set
                ' Same value check, reported as "ReaderGroupID".
                If (Me.ReaderGroupIDField.Equals(value) <> true) Then
                    Me.ReaderGroupIDField = value
                    Me.RaisePropertyChanged("ReaderGroupID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeCodeDescription() As String
            Get
                Return Me.TimeCodeDescriptionField
            End Get
            Set
                ' Reference check, as for ReaderGroupDescription.
                If (Object.ReferenceEquals(Me.TimeCodeDescriptionField, value) <> true) Then
                    Me.TimeCodeDescriptionField = value
                    Me.RaisePropertyChanged("TimeCodeDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeCodeID() As Integer
            Get
                Return Me.TimeCodeIDField
            End Get
            Set
                ' Integer comparison, with a notification only on an actual change of ID.
                If (Me.TimeCodeIDField.Equals(value) <> true) Then
                    Me.TimeCodeIDField = value
                    Me.RaisePropertyChanged("TimeCodeID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Valid() As Boolean
            Get
                Return Me.ValidField
            End Get
            Set
                ' Boolean change check, independent of Enabled.
                If (Me.ValidField.Equals(value) <> true) Then
                    Me.ValidField = value
                    Me.RaisePropertyChanged("Valid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Starts with no subscribers, so setters run without side effects until a handler is
        ''' added.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Names passed here come from the setters above and must stay in step with the property
        ''' names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Information CardReader
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardReader", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardReader
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XML_CardReader has the same members as XML_CardReaderGroup except that ReaderID and
        ''' ReaderDescription replace the group pair. The two classes share no base type other than
        ''' Object, so code that handles both must set each one separately.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EnabledField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderDescriptionField As String
        
        ''' <summary>
        ''' Element name and position follow the property name ReaderID, in alphabetical order among
        ''' the members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeCodeDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeCodeIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValidField As Boolean
        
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
        Public Property AccessID() As Integer
            Get
                Return Me.AccessIDField
            End Get
            Set
                ' Value check, as in the reader group class.
                If (Me.AccessIDField.Equals(value) <> true) Then
                    Me.AccessIDField = value
                    Me.RaisePropertyChanged("AccessID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActiveDate() As Date
            Get
                Return Me.ActiveDateField
            End Get
            Set
                ' Kind-ignoring Date equality: only a different tick count counts as a change.
                If (Me.ActiveDateField.Equals(value) <> true) Then
                    Me.ActiveDateField = value
                    Me.RaisePropertyChanged("ActiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardID() As Integer
            Get
                Return Me.CardIDField
            End Get
            Set
                If (Me.CardIDField.Equals(value) <> true) Then
                    Me.CardIDField = value
                    Me.RaisePropertyChanged("CardID")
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
        Public Property Enabled() As Boolean
            Get
                Return Me.EnabledField
            End Get
            Set
                If (Me.EnabledField.Equals(value) <> true) Then
                    Me.EnabledField = value
                    Me.RaisePropertyChanged("Enabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InactiveDate() As Date
            Get
                Return Me.InactiveDateField
            End Get
            Set
                If (Me.InactiveDateField.Equals(value) <> true) Then
                    Me.InactiveDateField = value
                    Me.RaisePropertyChanged("InactiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderDescription() As String
            Get
                Return Me.ReaderDescriptionField
            End Get
            Set
                ' Reference comparison: assigning the same instance raises nothing, while a new
                ' instance with equal text raises "ReaderDescription".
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
                ' The event fires only when the Integer actually changes.
                If (Me.ReaderIDField.Equals(value) <> true) Then
                    Me.ReaderIDField = value
                    Me.RaisePropertyChanged("ReaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeCodeDescription() As String
            Get
                Return Me.TimeCodeDescriptionField
            End Get
            Set
                ' Reference test, as for ReaderDescription.
                If (Object.ReferenceEquals(Me.TimeCodeDescriptionField, value) <> true) Then
                    Me.TimeCodeDescriptionField = value
                    Me.RaisePropertyChanged("TimeCodeDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeCodeID() As Integer
            Get
                Return Me.TimeCodeIDField
            End Get
            Set
                ' Same change-only rule on TimeCodeID.
                If (Me.TimeCodeIDField.Equals(value) <> true) Then
                    Me.TimeCodeIDField = value
                    Me.RaisePropertyChanged("TimeCodeID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Valid() As Boolean
            Get
                Return Me.ValidField
            End Get
            Set
                ' Boolean check: setting the current value is silent.
                If (Me.ValidField.Equals(value) <> true) Then
                    Me.ValidField = value
                    Me.RaisePropertyChanged("Valid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no handler attached, RaiseEvent is a no-op.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raise point for this class. It passes Me and the property name unchanged.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' XML_AlarmClearRequest carries an alarm identifier, an enAlarmAction value and free message
    ''' text, with the same extension data, optional field and change-notification pattern as the
    ''' other classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_AlarmClearRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_AlarmClearRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unset, this field holds the zero value of the enAlarmAction type, whether or not that
        ''' value names one of its members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmActionField As enAlarmAction
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageField As String
        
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
        Public Property AlarmAction() As enAlarmAction
            Get
                Return Me.AlarmActionField
            End Get
            Set
                ' Equals on the boxed enAlarmAction compares type and underlying value, so
                ' assigning the same action twice raises the event only once.
                If (Me.AlarmActionField.Equals(value) <> true) Then
                    Me.AlarmActionField = value
                    Me.RaisePropertyChanged("AlarmAction")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmID() As Integer
            Get
                Return Me.AlarmIDField
            End Get
            Set
                ' Integer check: setting AlarmID to its current number is silent.
                If (Me.AlarmIDField.Equals(value) <> true) Then
                    Me.AlarmIDField = value
                    Me.RaisePropertyChanged("AlarmID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Message() As String
            Get
                Return Me.MessageField
            End Get
            Set
                ' Reference comparison: a message built at run time with the same text still
                ' counts as new and raises "Message".
                If (Object.ReferenceEquals(Me.MessageField, value) <> true) Then
                    Me.MessageField = value
                    Me.RaisePropertyChanged("Message")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No handlers are attached by default.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Single raise point for this class, with Me as the sender and the property name as the
        ''' argument.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
