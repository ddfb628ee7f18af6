' Declares three data contracts for an activity service: XML_ActivityRequest carries search
' criteria, XML_Activity carries one activity record, and who holds the first and last name that
' XML_Activity.Who points to. Each class keeps its values in private backing fields and exposes
' them as DataMember properties for DataContractSerializer. Elements the serializer cannot map are
' kept in ExtensionData, so they are written back out when the object is sent again. Every
' DataMember setter raises PropertyChanged only when the new value differs from the stored one,
' comparing value types with Equals and strings and who instances by reference.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization


Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Serializable lets the binary formatter work on the private fields, while DataContract fixes
    ''' the XML element name and namespace on the wire; renaming either stops the two sides from
    ''' matching. DebuggerStepThrough makes the debugger step over all of these members.
    ''' </summary>
    <System.SerializableAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_ActivityRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_ActivityRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of binary serialization; only the data contract serializer
        ''' fills it, through ExtensionData, with elements it found no member for.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream without this field, leaving it
        ''' at its default, which for an enum is the value 0; each field below marked the same way
        ''' behaves likewise.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivitySearchMethodField As enActivitySearchMethod
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityAlarmEventTypeField As enAlarmEventType
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityCardHolderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityCardNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityClearedStatusField As enClearedFlagStatus
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityCustomerCodeField As Integer
        
        ''' <summary>
        ''' Date fields never set hold Date.MinValue, and since no DataMember turns off
        ''' EmitDefaultValue, that value is still written when the request is serialized.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityDateTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityDeviceTypeField As enDeviceTypes
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityFromDateTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityFromTxnIDField As Integer
        
        ''' <summary>
        ''' The only reference-typed field of the request; it starts as Nothing, not an empty
        ''' string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SearchActivityToDateTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SortOrderField As enSortOrder
        
        ''' <summary>
        ''' Browsable(false) hides it from property grids. Unlike the DataMember properties, its
        ''' setter has no change check and raises no event.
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
        ''' With no Name given, the element name is the property name; with no Order given, the
        ''' serializer writes members alphabetically, so ActivitySearchMethod comes first and
        ''' SortOrder last.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivitySearchMethod() As enActivitySearchMethod
            Get
                Return Me.ActivitySearchMethodField
            End Get
            Set
                ' Equals on the boxed enum compares both value and type; assigning the value
                ' already stored returns without touching the field or raising PropertyChanged.
                If (Me.ActivitySearchMethodField.Equals(value) <> true) Then
                    Me.ActivitySearchMethodField = value
                    Me.RaisePropertyChanged("ActivitySearchMethod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityAlarmEventType() As enAlarmEventType
            Get
                Return Me.SearchActivityAlarmEventTypeField
            End Get
            Set
                If (Me.SearchActivityAlarmEventTypeField.Equals(value) <> true) Then
                    Me.SearchActivityAlarmEventTypeField = value
                    Me.RaisePropertyChanged("SearchActivityAlarmEventType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityCardHolderID() As Integer
            Get
                Return Me.SearchActivityCardHolderIDField
            End Get
            Set
                ' Example: the field holds 0; setting 42 stores it and raises PropertyChanged with
                ' "SearchActivityCardHolderID"; setting 42 again does nothing.
                If (Me.SearchActivityCardHolderIDField.Equals(value) <> true) Then
                    Me.SearchActivityCardHolderIDField = value
                    Me.RaisePropertyChanged("SearchActivityCardHolderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityCardNumber() As Integer
            Get
                Return Me.SearchActivityCardNumberField
            End Get
            Set
                If (Me.SearchActivityCardNumberField.Equals(value) <> true) Then
                    Me.SearchActivityCardNumberField = value
                    Me.RaisePropertyChanged("SearchActivityCardNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityClearedStatus() As enClearedFlagStatus
            Get
                Return Me.SearchActivityClearedStatusField
            End Get
            Set
                If (Me.SearchActivityClearedStatusField.Equals(value) <> true) Then
                    Me.SearchActivityClearedStatusField = value
                    Me.RaisePropertyChanged("SearchActivityClearedStatus")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityCustomerCode() As Integer
            Get
                Return Me.SearchActivityCustomerCodeField
            End Get
            Set
                If (Me.SearchActivityCustomerCodeField.Equals(value) <> true) Then
                    Me.SearchActivityCustomerCodeField = value
                    Me.RaisePropertyChanged("SearchActivityCustomerCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityDateTime() As Date
            Get
                Return Me.SearchActivityDateTimeField
            End Get
            Set
                ' Date.Equals compares ticks only, so a value that differs just in Kind, Local
                ' against Utc with the same ticks, counts as unchanged and is not stored.
                If (Me.SearchActivityDateTimeField.Equals(value) <> true) Then
                    Me.SearchActivityDateTimeField = value
                    Me.RaisePropertyChanged("SearchActivityDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityDeviceType() As enDeviceTypes
            Get
                Return Me.SearchActivityDeviceTypeField
            End Get
            Set
                If (Me.SearchActivityDeviceTypeField.Equals(value) <> true) Then
                    Me.SearchActivityDeviceTypeField = value
                    Me.RaisePropertyChanged("SearchActivityDeviceType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityFromDateTime() As Date
            Get
                Return Me.SearchActivityFromDateTimeField
            End Get
            Set
                ' Nothing here ties this to SearchActivityToDateTime; a from value later than the
                ' to value is stored as given.
                If (Me.SearchActivityFromDateTimeField.Equals(value) <> true) Then
                    Me.SearchActivityFromDateTimeField = value
                    Me.RaisePropertyChanged("SearchActivityFromDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityFromTxnID() As Integer
            Get
                Return Me.SearchActivityFromTxnIDField
            End Get
            Set
                If (Me.SearchActivityFromTxnIDField.Equals(value) <> true) Then
                    Me.SearchActivityFromTxnIDField = value
                    Me.RaisePropertyChanged("SearchActivityFromTxnID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityText() As String
            Get
                Return Me.SearchActivityTextField
            End Get
            Set
                ' Strings are compared by reference, not content: an equal string held in another
                ' instance is stored and raises PropertyChanged, while assigning Nothing over
                ' Nothing does not.
                If (Object.ReferenceEquals(Me.SearchActivityTextField, value) <> true) Then
                    Me.SearchActivityTextField = value
                    Me.RaisePropertyChanged("SearchActivityText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SearchActivityToDateTime() As Date
            Get
                Return Me.SearchActivityToDateTimeField
            End Get
            Set
                If (Me.SearchActivityToDateTimeField.Equals(value) <> true) Then
                    Me.SearchActivityToDateTimeField = value
                    Me.RaisePropertyChanged("SearchActivityToDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SortOrder() As enSortOrder
            Get
                Return Me.SortOrderField
            End Get
            Set
                ' The name passed to RaisePropertyChanged must match the property name exactly, or
                ' bound listeners will not refresh this property.
                If (Me.SortOrderField.Equals(value) <> true) Then
                    Me.SortOrderField = value
                    Me.RaisePropertyChanged("SortOrder")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers receive the sender and the property name. No subscriber is required, since
        ''' RaiseEvent does nothing when the event has no handlers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds a new PropertyChangedEventArgs on each call and raises the event on the caller's
        ''' thread, so all handlers run before the calling setter returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same serialization setup as the request class; the contract name "XML_Activity" must match
    ''' the element the service sends for each record.
    ''' </summary>
    <System.SerializableAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="XML_Activity", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_Activity
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Filled only by the data contract serializer with unmapped elements; excluded from binary
        ''' serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckUserNameField As String
        
        ''' <summary>
        ''' Boolean fields start as False, so a record deserialized without AckedFlag, ClearedFlag
        ''' or ResetFlag elements reads False for each.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AckedFlagField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivityCategoryField As enAlarmActivtityCategory
        
        ''' <summary>
        ''' Held as a plain Integer here, while the request filters on the enAlarmEventType enum;
        ''' converting between the two is left to callers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmEventTypeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChainIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClearedFlagField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceNumberField As Integer
        
        ''' <summary>
        ''' DeviceType and DeviceTypeEnumerated are separate members with no code linking them;
        ''' setting one never updates the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeviceTypeEnumeratedField As enDeviceTypes
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DoorControlUnitIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmployeeNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriorityField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResetFlagField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResponseMnemonicField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeZoneCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnConditionNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhenField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhereField As String
        
        ''' <summary>
        ''' A reference to a who object; it stays Nothing until set, and the serializer then writes
        ''' a nil element for it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhoField As who
        
        ''' <summary>
        ''' Lets unmapped elements of a received record go back out unchanged if the same object is
        ''' serialized again; the setter stores without comparing or notifying.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AckDate() As Date
            Get
                Return Me.AckDateField
            End Get
            Set
                ' An unset acknowledgement date holds Date.MinValue and cannot be told apart from
                ' one set to that value on purpose.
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
                ' Reference comparison: assigning a new but equal user name string still stores it
                ' and raises PropertyChanged.
                If (Object.ReferenceEquals(Me.AckUserNameField, value) <> true) Then
                    Me.AckUserNameField = value
                    Me.RaisePropertyChanged("AckUserName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AckedFlag() As Boolean
            Get
                Return Me.AckedFlagField
            End Get
            Set
                If (Me.AckedFlagField.Equals(value) <> true) Then
                    Me.AckedFlagField = value
                    Me.RaisePropertyChanged("AckedFlag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivityCategory() As enAlarmActivtityCategory
            Get
                Return Me.ActivityCategoryField
            End Get
            Set
                ' Boxed enum Equals compares value and type, so only a different category value
                ' reaches the assignment.
                If (Me.ActivityCategoryField.Equals(value) <> true) Then
                    Me.ActivityCategoryField = value
                    Me.RaisePropertyChanged("ActivityCategory")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmEventType() As Integer
            Get
                Return Me.AlarmEventTypeField
            End Get
            Set
                ' Same value-type check as the other Integer properties: an equal number leaves
                ' the field untouched and raises nothing.
                If (Me.AlarmEventTypeField.Equals(value) <> true) Then
                    Me.AlarmEventTypeField = value
                    Me.RaisePropertyChanged("AlarmEventType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlarmID() As Integer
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
        Public Property ChainID() As Integer
            Get
                Return Me.ChainIDField
            End Get
            Set
                If (Me.ChainIDField.Equals(value) <> true) Then
                    Me.ChainIDField = value
                    Me.RaisePropertyChanged("ChainID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ClearedFlag() As Boolean
            Get
                Return Me.ClearedFlagField
            End Get
            Set
                ' Example: ClearedFlag is False; setting True stores it and raises PropertyChanged
                ' with "ClearedFlag"; setting True again is skipped.
                If (Me.ClearedFlagField.Equals(value) <> true) Then
                    Me.ClearedFlagField = value
                    Me.RaisePropertyChanged("ClearedFlag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Company() As String
            Get
                Return Me.CompanyField
            End Get
            Set
                ' Company and CompanyID are separate members; setting one does not change the
                ' other.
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
        Public Property DeviceType() As Integer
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
        Public Property DoorControlUnitID() As Integer
            Get
                Return Me.DoorControlUnitIDField
            End Get
            Set
                If (Me.DoorControlUnitIDField.Equals(value) <> true) Then
                    Me.DoorControlUnitIDField = value
                    Me.RaisePropertyChanged("DoorControlUnitID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EmployeeNumber() As String
            Get
                Return Me.EmployeeNumberField
            End Get
            Set
                ' Held as a String, so leading zeros or non-digit characters are kept exactly as
                ' received.
                If (Object.ReferenceEquals(Me.EmployeeNumberField, value) <> true) Then
                    Me.EmployeeNumberField = value
                    Me.RaisePropertyChanged("EmployeeNumber")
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
        Public Property ResetFlag() As Boolean
            Get
                Return Me.ResetFlagField
            End Get
            Set
                If (Me.ResetFlagField.Equals(value) <> true) Then
                    Me.ResetFlagField = value
                    Me.RaisePropertyChanged("ResetFlag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ResponseMnemonic() As Integer
            Get
                Return Me.ResponseMnemonicField
            End Get
            Set
                If (Me.ResponseMnemonicField.Equals(value) <> true) Then
                    Me.ResponseMnemonicField = value
                    Me.RaisePropertyChanged("ResponseMnemonic")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeZoneCode() As String
            Get
                Return Me.TimeZoneCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TimeZoneCodeField, value) <> true) Then
                    Me.TimeZoneCodeField = value
                    Me.RaisePropertyChanged("TimeZoneCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TxnConditionName() As String
            Get
                Return Me.TxnConditionNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnConditionNameField, value) <> true) Then
                    Me.TxnConditionNameField = value
                    Me.RaisePropertyChanged("TxnConditionName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because When is a Visual Basic keyword; the element name and the
        ''' raised property name are both plain "When".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [When]() As Date
            Get
                Return Me.WhenField
            End Get
            Set
                ' Date.Equals compares ticks only, so changing just the Kind of an otherwise equal
                ' time is not stored.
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
                ' Where is not reserved in Visual Basic, so no brackets are needed; strings
                ' compare by reference as in the other string setters.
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
                ' Compared by reference: assigning a new who with the same names still raises
                ' PropertyChanged, while changing FirstName on the held object raises the event on
                ' that who, not on this record.
                If (Object.ReferenceEquals(Me.WhoField, value) <> true) Then
                    Me.WhoField = value
                    Me.RaisePropertyChanged("Who")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each class declares its own event and raiser, so a listener has to subscribe to each
            ' instance it watches; nothing is forwarded between a record and its who.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same serialization setup as the other two classes; serialized as the child element of
    ''' XML_Activity.Who.
    ''' </summary>
    <System.SerializableAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="who", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class who
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Both name fields start as Nothing, so a who created without names serializes both as nil
        ''' elements.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNameField As String
        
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
        Public Property FirstName() As String
            Get
                Return Me.FirstNameField
            End Get
            Set
                ' Reference comparison: an equal first name held in a different string instance
                ' still counts as a change.
                If (Object.ReferenceEquals(Me.FirstNameField, value) <> true) Then
                    Me.FirstNameField = value
                    Me.RaisePropertyChanged("FirstName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LastName() As String
            Get
                Return Me.LastNameField
            End Get
            Set
                ' Same check as FirstName; assigning the stored instance again is the only case
                ' that raises nothing.
                If (Object.ReferenceEquals(Me.LastNameField, value) <> true) Then
                    Me.LastNameField = value
                    Me.RaisePropertyChanged("LastName")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Runs synchronously on the caller's thread; an exception in a handler propagates out
            ' of the setter after the field has already been updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
