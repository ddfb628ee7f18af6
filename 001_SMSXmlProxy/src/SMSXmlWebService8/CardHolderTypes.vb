' Holds card holder, card and access group records as property bags that DataContractSerializer
' reads from and writes to XML, and each setter raises PropertyChanged only when the stored value
' counts as changed. XML_CardHolder sits at the top: it nests arrays of XML_CardAccessGroup and
' XML_CardInfo beside arrays of other contract types, and XML_CardAccessGroup nests its own reader
' and reader-group arrays in turn. The three classes repeat one pattern and share no state:
' private backing fields, one DataMember property per field, an ExtensionData slot that keeps
' unrecognised XML elements for round-tripping, and a protected helper that fires the change
' event. No call order is required, so an object can be created empty and filled in any sequence.
' Option Strict Off allows implicit narrowing conversions and late binding in this file, while
' Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization


Namespace SMSXmlWebService8
    
    ''' <summary>
    ''' Each DataMember property below becomes an XML element under this contract name, and the
    ''' element takes the property's name because no member sets Name. Renaming a property therefore
    ''' changes the wire format. Serializable also admits binary formatters, which work on the
    ''' private fields rather than the properties. DebuggerStepThrough makes the debugger step over
    ''' these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardHolder", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardHolder
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receives XML elements that arrive in a message but match no data member here, so that
        ''' serialising the object again writes them back unchanged. NonSerialized keeps this field
        ''' out of binary serialisation, so that path drops those elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary stream that lacks this field still deserialise. The field is
        ''' then left at its default, which is Nothing for arrays and strings, 0 for integers, False
        ''' for Booleans and Date.MinValue for dates.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessGroupsField() As XML_CardAccessGroup
        
        ''' <summary>
        ''' Integer members default to 0, so after deserialisation an absent CardHolderID element
        ''' cannot be told apart from an explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardHolderIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardInfoField() As XML_CardInfo
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmployeeReferenceField As String
        
        ''' <summary>
        ''' DataContractSerializer writes a Byte() member as one base64 text element rather than as
        ''' an array of child elements. Nothing in this class checks the bytes' format or length.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaceImageField() As Byte
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InitLetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IntrusionAreasField() As XML_CardIntrusionArea
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PersonIdentifierField As Integer
        
        ''' <summary>
        ''' Like the other arrays, this may be Nothing, empty, or contain duplicates. The setter
        ''' accepts any of them without checks.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PersonalDataField() As XML_PersonalData
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupsField() As XML_CardReaderGroup
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReadersField() As XML_CardReader
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SignatureImageField() As Byte
        
        ''' <summary>
        ''' RaisePropertyChanged fires this after a setter has stored its new value. With no handler
        ''' attached, RaiseEvent does nothing, so plain data use needs no subscription.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The constructor runs only Object's constructor. DataContractSerializer builds instances
        ''' without calling it, so any initialisation added here would not reach deserialised
        ''' objects.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' IExtensibleDataObject slot: the serializer fills it while reading and writes its
        ''' contents back while writing. Setting it to Nothing discards the unknown elements, and no
        ''' change event is raised for it.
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
        ''' The CA2227 suppression keeps a public setter on an array property. The serializer needs
        ''' that setter to assign the whole array when reading.
        ''' </summary>
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessGroups() As XML_CardAccessGroup()
            Get
                ' The getter hands out the stored array itself. A caller that changes an element,
                ' for example AccessGroups(0) = other, alters this object directly, and no event
                ' is raised.
                Return Me.AccessGroupsField
            End Get
            Set
                ' Only a different array instance counts as a change. Assigning the array instance
                ' already held raises nothing, even if its elements were edited in the meantime.
                ' Assigning Nothing when the field is already Nothing also raises nothing.
                If (Object.ReferenceEquals(Me.AccessGroupsField, value) <> true) Then
                    Me.AccessGroupsField = value
                    Me.RaisePropertyChanged("AccessGroups")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardHolderID() As Integer
            Get
                Return Me.CardHolderIDField
            End Get
            Set
                ' Value types compare by Equals. Setting CardHolderID from 5 to 5 raises no event,
                ' while setting it from 5 to 6 stores 6 and raises one event named "CardHolderID".
                If (Me.CardHolderIDField.Equals(value) <> true) Then
                    Me.CardHolderIDField = value
                    Me.RaisePropertyChanged("CardHolderID")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CardInfo() As XML_CardInfo()
            Get
                Return Me.CardInfoField
            End Get
            Set
                ' Same reference rule as AccessGroups. A new array with identical contents still
                ' counts as a change and raises "CardInfo".
                If (Object.ReferenceEquals(Me.CardInfoField, value) <> true) Then
                    Me.CardInfoField = value
                    Me.RaisePropertyChanged("CardInfo")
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
        Public Property EmployeeReference() As String
            Get
                Return Me.EmployeeReferenceField
            End Get
            Set
                ' Strings compare by reference, not by content. A runtime-built "Smith" assigned
                ' over a different instance holding "Smith" still raises the event, but
                ' reassigning the same instance does not.
                If (Object.ReferenceEquals(Me.EmployeeReferenceField, value) <> true) Then
                    Me.EmployeeReferenceField = value
                    Me.RaisePropertyChanged("EmployeeReference")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FaceImage() As Byte()
            Get
                Return Me.FaceImageField
            End Get
            Set
                ' Editing the bytes of the current array in place goes unnoticed here. Only
                ' assigning another array, or Nothing over a non-Nothing array, raises
                ' "FaceImage".
                If (Object.ReferenceEquals(Me.FaceImageField, value) <> true) Then
                    Me.FaceImageField = value
                    Me.RaisePropertyChanged("FaceImage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FirstName() As String
            Get
                Return Me.FirstNameField
            End Get
            Set
                ' Same reference comparison as EmployeeReference. An empty string and Nothing are
                ' different references, so switching between them raises the event.
                If (Object.ReferenceEquals(Me.FirstNameField, value) <> true) Then
                    Me.FirstNameField = value
                    Me.RaisePropertyChanged("FirstName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InitLet() As String
            Get
                Return Me.InitLetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.InitLetField, value) <> true) Then
                    Me.InitLetField = value
                    Me.RaisePropertyChanged("InitLet")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IntrusionAreas() As XML_CardIntrusionArea()
            Get
                Return Me.IntrusionAreasField
            End Get
            Set
                ' Same reference rule as the other array properties: replacing the array raises
                ' "IntrusionAreas", and editing its elements does not.
                If (Object.ReferenceEquals(Me.IntrusionAreasField, value) <> true) Then
                    Me.IntrusionAreasField = value
                    Me.RaisePropertyChanged("IntrusionAreas")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LastName() As String
            Get
                Return Me.LastNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LastNameField, value) <> true) Then
                    Me.LastNameField = value
                    Me.RaisePropertyChanged("LastName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PersonIdentifier() As Integer
            Get
                Return Me.PersonIdentifierField
            End Get
            Set
                ' Same value comparison as CardHolderID. 0 is both the default and a settable
                ' value, so setting 0 on a fresh object raises nothing.
                If (Me.PersonIdentifierField.Equals(value) <> true) Then
                    Me.PersonIdentifierField = value
                    Me.RaisePropertyChanged("PersonIdentifier")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PersonalData() As XML_PersonalData()
            Get
                Return Me.PersonalDataField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PersonalDataField, value) <> true) Then
                    Me.PersonalDataField = value
                    Me.RaisePropertyChanged("PersonalData")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroups() As XML_CardReaderGroup()
            Get
                Return Me.ReaderGroupsField
            End Get
            Set
                ' The holder's ReaderGroups array is separate from the ReaderGroups held by each
                ' XML_CardAccessGroup in AccessGroups. Replacing one does not touch the other.
                If (Object.ReferenceEquals(Me.ReaderGroupsField, value) <> true) Then
                    Me.ReaderGroupsField = value
                    Me.RaisePropertyChanged("ReaderGroups")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Readers() As XML_CardReader()
            Get
                Return Me.ReadersField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReadersField, value) <> true) Then
                    Me.ReadersField = value
                    Me.RaisePropertyChanged("Readers")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SignatureImage() As Byte()
            Get
                Return Me.SignatureImageField
            End Get
            Set
                ' Same rule as FaceImage: a Byte() is compared by reference, not by content.
                If (Object.ReferenceEquals(Me.SignatureImageField, value) <> true) Then
                    Me.SignatureImageField = value
                    Me.RaisePropertyChanged("SignatureImage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Every setter in this class calls this helper, passing its own property name as a
        ''' literal. Listeners match on that string, so it has to be updated whenever a property is
        ''' renamed. It is Protected and not Overridable, so subclasses can call it but cannot
        ''' replace it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same contract pattern as XML_CardHolder, used for the entries of its AccessGroups array.
    ''' Each entry carries its own ReaderGroups and Readers arrays, so reader data can appear both
    ''' at the holder level and inside each group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardAccessGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardAccessGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessGroupDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessGroupIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AccessIDField As Integer
        
        ''' <summary>
        ''' A Date member defaults to Date.MinValue, so an absent ActiveDate element deserialises to
        ''' that value and not to Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Enabled and Valid are independent Booleans that both default to False. This class keeps
        ''' no rule linking them or the two dates.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EnabledField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReaderGroupsField() As XML_CardReaderGroup
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReadersField() As XML_CardReader
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValidField As Boolean
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Stored as given, with no change event, which matches ExtensionData in
                ' XML_CardHolder.
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessGroupDescription() As String
            Get
                Return Me.AccessGroupDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AccessGroupDescriptionField, value) <> true) Then
                    Me.AccessGroupDescriptionField = value
                    Me.RaisePropertyChanged("AccessGroupDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessGroupID() As Integer
            Get
                Return Me.AccessGroupIDField
            End Get
            Set
                If (Me.AccessGroupIDField.Equals(value) <> true) Then
                    Me.AccessGroupIDField = value
                    Me.RaisePropertyChanged("AccessGroupID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AccessID() As Integer
            Get
                Return Me.AccessIDField
            End Get
            Set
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
                ' Date.Equals compares ticks only and ignores Kind. For example, with 10:00 Local
                ' stored, assigning 10:00 Utc finds equal ticks, so no event is raised and the
                ' field keeps the Local value.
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
                ' Boolean comparison: going from False to True raises "Enabled" once, and further
                ' assignments of True raise nothing.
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
                ' Same tick-only comparison as ActiveDate. Nothing here checks that InactiveDate
                ' falls after ActiveDate.
                If (Me.InactiveDateField.Equals(value) <> true) Then
                    Me.InactiveDateField = value
                    Me.RaisePropertyChanged("InactiveDate")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReaderGroups() As XML_CardReaderGroup()
            Get
                Return Me.ReaderGroupsField
            End Get
            Set
                ' The array is compared by reference, as in XML_CardHolder. Each group owns its
                ' own array reference, and two groups may hold the same instance if a caller
                ' assigns it to both.
                If (Object.ReferenceEquals(Me.ReaderGroupsField, value) <> true) Then
                    Me.ReaderGroupsField = value
                    Me.RaisePropertyChanged("ReaderGroups")
                End If
            End Set
        End Property
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2227:CollectionPropertiesShouldBeReadOnly")>  _
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Readers() As XML_CardReader()
            Get
                Return Me.ReadersField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReadersField, value) <> true) Then
                    Me.ReadersField = value
                    Me.RaisePropertyChanged("Readers")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Valid() As Boolean
            Get
                Return Me.ValidField
            End Get
            Set
                ' Same Boolean rule as Enabled.
                If (Me.ValidField.Equals(value) <> true) Then
                    Me.ValidField = value
                    Me.RaisePropertyChanged("Valid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class defines its own copy of this helper instead of inheriting one, so a change to
        ''' how events are raised has to be made in all three classes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same contract pattern again, used for the entries of XML_CardHolder.CardInfo. Most members
    ''' are Integer codes, so an absent element and a 0 look the same after deserialisation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="XML_CardInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/QUARIRIA.XMLSchemaLibrary")>  _
    Public Class XML_CardInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AgencyCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BadgeFormatIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIDField As Integer
        
        ''' <summary>
        ''' A Byte holds 0 to 255. A caller whose implicit narrowing passes 300 gets an
        ''' OverflowException at the conversion, before this setter runs.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardIssueLevelField As Byte
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CardNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CredentialSeriesCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EncryptionField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExpiryDateField As Date
        
        ''' <summary>
        ''' ExtendedPIN is a String while PIN is an Integer. The two are stored separately, and
        ''' neither one is derived from the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExtendedPINField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDSCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InactiveCommentField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrganisationAssociationField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrganisationCategoryField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrganisationIdentifierField As Integer
        
        ''' <summary>
        ''' An Integer keeps no leading zeros, so 0042 and 42 are the same stored value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PINField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SystemCodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UnitIDCodeField As Integer
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Active() As Boolean
            Get
                Return Me.ActiveField
            End Get
            Set
                ' Boolean comparison: an event is raised only when Active actually flips.
                If (Me.ActiveField.Equals(value) <> true) Then
                    Me.ActiveField = value
                    Me.RaisePropertyChanged("Active")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActiveDate() As Date
            Get
                Return Me.ActiveDateField
            End Get
            Set
                ' Date.Equals ignores Kind here as well, so the same instant given with another
                ' Kind leaves the stored value and its Kind unchanged.
                If (Me.ActiveDateField.Equals(value) <> true) Then
                    Me.ActiveDateField = value
                    Me.RaisePropertyChanged("ActiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AgencyCode() As Integer
            Get
                Return Me.AgencyCodeField
            End Get
            Set
                If (Me.AgencyCodeField.Equals(value) <> true) Then
                    Me.AgencyCodeField = value
                    Me.RaisePropertyChanged("AgencyCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BadgeFormatID() As Integer
            Get
                Return Me.BadgeFormatIDField
            End Get
            Set
                If (Me.BadgeFormatIDField.Equals(value) <> true) Then
                    Me.BadgeFormatIDField = value
                    Me.RaisePropertyChanged("BadgeFormatID")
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
        Public Property CardIssueLevel() As Byte
            Get
                Return Me.CardIssueLevelField
            End Get
            Set
                ' Byte.Equals compares the numeric value, so assigning the current level again
                ' raises no event.
                If (Me.CardIssueLevelField.Equals(value) <> true) Then
                    Me.CardIssueLevelField = value
                    Me.RaisePropertyChanged("CardIssueLevel")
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
        Public Property CredentialSeriesCode() As Integer
            Get
                Return Me.CredentialSeriesCodeField
            End Get
            Set
                If (Me.CredentialSeriesCodeField.Equals(value) <> true) Then
                    Me.CredentialSeriesCodeField = value
                    Me.RaisePropertyChanged("CredentialSeriesCode")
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
        Public Property Encryption() As Integer
            Get
                Return Me.EncryptionField
            End Get
            Set
                If (Me.EncryptionField.Equals(value) <> true) Then
                    Me.EncryptionField = value
                    Me.RaisePropertyChanged("Encryption")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExpiryDate() As Date
            Get
                Return Me.ExpiryDateField
            End Get
            Set
                ' An absent ExpiryDate becomes Date.MinValue. Nothing in this class compares it
                ' with ActiveDate or Active.
                If (Me.ExpiryDateField.Equals(value) <> true) Then
                    Me.ExpiryDateField = value
                    Me.RaisePropertyChanged("ExpiryDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExtendedPIN() As String
            Get
                Return Me.ExtendedPINField
            End Get
            Set
                ' String reference comparison, as in the other string properties: equal text held
                ' in another instance still raises "ExtendedPIN".
                If (Object.ReferenceEquals(Me.ExtendedPINField, value) <> true) Then
                    Me.ExtendedPINField = value
                    Me.RaisePropertyChanged("ExtendedPIN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDSCode() As String
            Get
                Return Me.IDSCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDSCodeField, value) <> true) Then
                    Me.IDSCodeField = value
                    Me.RaisePropertyChanged("IDSCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InactiveComment() As String
            Get
                Return Me.InactiveCommentField
            End Get
            Set
                ' Same reference rule. Assigning a string equal to the current one but freshly
                ' built raises "InactiveComment" again.
                If (Object.ReferenceEquals(Me.InactiveCommentField, value) <> true) Then
                    Me.InactiveCommentField = value
                    Me.RaisePropertyChanged("InactiveComment")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrganisationAssociation() As Integer
            Get
                Return Me.OrganisationAssociationField
            End Get
            Set
                If (Me.OrganisationAssociationField.Equals(value) <> true) Then
                    Me.OrganisationAssociationField = value
                    Me.RaisePropertyChanged("OrganisationAssociation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrganisationCategory() As Integer
            Get
                Return Me.OrganisationCategoryField
            End Get
            Set
                If (Me.OrganisationCategoryField.Equals(value) <> true) Then
                    Me.OrganisationCategoryField = value
                    Me.RaisePropertyChanged("OrganisationCategory")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrganisationIdentifier() As Integer
            Get
                Return Me.OrganisationIdentifierField
            End Get
            Set
                If (Me.OrganisationIdentifierField.Equals(value) <> true) Then
                    Me.OrganisationIdentifierField = value
                    Me.RaisePropertyChanged("OrganisationIdentifier")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PIN() As Integer
            Get
                Return Me.PINField
            End Get
            Set
                ' Value comparison on the Integer: setting PIN to its current number raises
                ' nothing, whatever formatting the caller started from.
                If (Me.PINField.Equals(value) <> true) Then
                    Me.PINField = value
                    Me.RaisePropertyChanged("PIN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SystemCode() As Integer
            Get
                Return Me.SystemCodeField
            End Get
            Set
                If (Me.SystemCodeField.Equals(value) <> true) Then
                    Me.SystemCodeField = value
                    Me.RaisePropertyChanged("SystemCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UnitIDCode() As Integer
            Get
                Return Me.UnitIDCodeField
            End Get
            Set
                If (Me.UnitIDCodeField.Equals(value) <> true) Then
                    Me.UnitIDCodeField = value
                    Me.RaisePropertyChanged("UnitIDCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Called by every setter in XML_CardInfo with that setter's property name. Handlers run
        ''' synchronously on the thread that performed the assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
