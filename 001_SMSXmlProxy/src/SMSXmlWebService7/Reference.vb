' Defines the XML message classes and asynchronous-completion argument classes for a web service
' client that handles cardholders, cards, access rights and alarms. The request and record classes
' only store properties. Their XmlType attributes bind them to one XML namespace, so XmlSerializer
' can write each one into a message and read it back. An import is a tree: a document holds
' cardholder records, and each record holds arrays of card, visitor, personal-data and
' access-right entries. The reply is a status document with per-cardholder status entries. Lookup
' records such as companies, badge formats, time codes and access groups carry integer IDs that
' share names with the ID properties on the import entries. Each completion class keeps a results
' array and returns its first element as a typed Result after raising any stored error or
' cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMSXmlWebService7
    
    ''' <summary>
    ''' Holds the criteria for a cardholder search and says which optional sections the reply should
    ''' include. Serializable allows runtime serialization of the private fields.
    ''' DebuggerStepThrough makes the debugger step over these accessors. DesignerCategory("code")
    ''' opens the file in code view. The XmlType namespace qualifies the elements. If the other side
    ''' uses a different namespace, XmlSerializer treats the elements as unknown and ignores them,
    ''' and the properties keep their defaults.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_CardHolderRequest
        
        ''' <summary>
        ''' Backs SearchMethod. It has the same type as searchOperandField, so both properties take
        ''' values from one set.
        ''' </summary>
        Private searchMethodField As enSearchMethod
        
        ''' <summary>
        ''' Backs SearchCardStatus. It is stored as given, and nothing in the class checks it
        ''' against SearchMethod.
        ''' </summary>
        Private searchCardStatusField As enSearchCardStatus
        
        ''' <summary>
        ''' Date is a value type, so an unset ActiveDateTime holds Date.MinValue rather than
        ''' Nothing. The class has no companion Specified member, so XmlSerializer writes this value
        ''' on every request, whether or not the caller assigned it.
        ''' </summary>
        Private activeDateTimeField As Date
        
        ''' <summary>
        ''' The class accepts any pair of dates, including an InactiveDateTime earlier than
        ''' ActiveDateTime. Any ordering rule must be applied by the code that fills the request.
        ''' </summary>
        Private inactiveDateTimeField As Date
        
        ''' <summary>
        ''' Backs SearchOperand. It is typed like SearchMethod rather than with its own type, so the
        ''' same members are the only values it can name.
        ''' </summary>
        Private searchOperandField As enSearchMethod
        
        ''' <summary>
        ''' Each Include flag is a Boolean that starts False and is always serialized. A new request
        ''' therefore sends False for every section unless the caller sets the flag to True.
        ''' </summary>
        Private includeCardDataField As Boolean
        
        Private includePersonalDataField As Boolean
        
        Private includeImageDataField As Boolean
        
        Private includeCardAccessRightsField As Boolean
        
        ''' <summary>
        ''' Backs Arguments. If it is left as Nothing, XmlSerializer writes no Arguments elements at
        ''' all. An empty array also writes none, so the message cannot tell the two apart.
        ''' </summary>
        Private argumentsField() As String
        
        '''<remarks/>
        Public Property SearchMethod() As enSearchMethod
            Get
                ' All getters in this class return the backing field directly, without copying or
                ' validating it.
                Return Me.searchMethodField
            End Get
            Set
                ' The setter does not validate, so any value of the property's type is stored and
                ' later serialized unchanged.
                Me.searchMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchCardStatus() As enSearchCardStatus
            Get
                Return Me.searchCardStatusField
            End Get
            Set
                Me.searchCardStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActiveDateTime() As Date
            Get
                Return Me.activeDateTimeField
            End Get
            Set
                Me.activeDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InactiveDateTime() As Date
            Get
                Return Me.inactiveDateTimeField
            End Get
            Set
                Me.inactiveDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchOperand() As enSearchMethod
            Get
                Return Me.searchOperandField
            End Get
            Set
                Me.searchOperandField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeCardData() As Boolean
            Get
                Return Me.includeCardDataField
            End Get
            Set
                Me.includeCardDataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludePersonalData() As Boolean
            Get
                Return Me.includePersonalDataField
            End Get
            Set
                Me.includePersonalDataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeImageData() As Boolean
            Get
                Return Me.includeImageDataField
            End Get
            Set
                Me.includeImageDataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeCardAccessRights() As Boolean
            Get
                Return Me.includeCardAccessRightsField
            End Get
            Set
                Me.includeCardAccessRightsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Arguments")>  _
        Public Property Arguments() As String()
            Get
                ' Returns the stored array itself. A caller that edits the returned array changes
                ' what will be serialized later.
                Return Me.argumentsField
            End Get
            Set
                ' Stores the caller's array reference without copying it. Changes the caller makes
                ' to that array afterwards show up in this request.
                Me.argumentsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_AlarmRequest
        
        ''' <summary>
        ''' Backs AlarmSearchMethod, which chooses how the other alarm criteria are used. The class
        ''' itself does not link the choice to the fields that follow.
        ''' </summary>
        Private alarmSearchMethodField As enAlarmSearchMethod
        
        ''' <summary>
        ''' A Nothing value here makes XmlSerializer leave out the SearchAlarmText element. An empty
        ''' string still writes an empty element, so Nothing and "" produce different XML.
        ''' </summary>
        Private searchAlarmTextField As String
        
        ''' <summary>
        ''' As with the cardholder request, an unset value is Date.MinValue and is always written,
        ''' because Date cannot be Nothing.
        ''' </summary>
        Private searchAlarmDateTimeField As Date
        
        ''' <summary>
        ''' Backs SearchAlarmStatus. It is stored and serialized as given.
        ''' </summary>
        Private searchAlarmStatusField As enAlarmStatus
        
        ''' <summary>
        ''' Uses the same type as XML_DeviceType.TypeID, so a TypeID taken from a device type record
        ''' can be assigned here directly without conversion.
        ''' </summary>
        Private searchAlarmDeviceTypeField As enDeviceTypes
        
        '''<remarks/>
        Public Property AlarmSearchMethod() As enAlarmSearchMethod
            Get
                Return Me.alarmSearchMethodField
            End Get
            Set
                Me.alarmSearchMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchAlarmText() As String
            Get
                Return Me.searchAlarmTextField
            End Get
            Set
                Me.searchAlarmTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchAlarmDateTime() As Date
            Get
                Return Me.searchAlarmDateTimeField
            End Get
            Set
                Me.searchAlarmDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchAlarmStatus() As enAlarmStatus
            Get
                Return Me.searchAlarmStatusField
            End Get
            Set
                Me.searchAlarmStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchAlarmDeviceType() As enDeviceTypes
            Get
                Return Me.searchAlarmDeviceTypeField
            End Get
            Set
                Me.searchAlarmDeviceTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_CommandType
        
        ''' <summary>
        ''' Pairs a command code with readable text. Only CommandType is typed. CommandDescription
        ''' is free text with no rule linking the two.
        ''' </summary>
        Private commandTypeField As enCommandType
        
        ''' <summary>
        ''' Backs CommandDescription. Nothing here leaves out the element when serialized.
        ''' </summary>
        Private commandDescriptionField As String
        
        '''<remarks/>
        Public Property CommandType() As enCommandType
            Get
                Return Me.commandTypeField
            End Get
            Set
                Me.commandTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CommandDescription() As String
            Get
                Return Me.commandDescriptionField
            End Get
            Set
                Me.commandDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_Company
        
        ''' <summary>
        ''' The integer company ID is the same kind of value carried by the CompanyID properties of
        ''' XML_DataTitleRequest, XML_BadgeFormat, XML_TimeCode, XML_AccessGroup,
        ''' XML_ImportDataCardHolder and XML_ImportDataCardHolderStatus. Records of those types can
        ''' be matched to a company by comparing this number.
        ''' </summary>
        Private companyIDField As Integer
        
        ''' <summary>
        ''' Backs CompanyDescription, the display text for the company. It does not take part in
        ''' matching, which uses CompanyID.
        ''' </summary>
        Private companyDescriptionField As String
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyDescription() As String
            Get
                Return Me.companyDescriptionField
            End Get
            Set
                Me.companyDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_DeviceType
        
        ''' <summary>
        ''' Shares its type with XML_AlarmRequest.SearchAlarmDeviceType, which lets a device type
        ''' record feed an alarm search.
        ''' </summary>
        Private typeIDField As enDeviceTypes
        
        ''' <summary>
        ''' Backs TypeDescription. It is text only and is not checked against TypeID.
        ''' </summary>
        Private typeDescriptionField As String
        
        '''<remarks/>
        Public Property TypeID() As enDeviceTypes
            Get
                Return Me.typeIDField
            End Get
            Set
                Me.typeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TypeDescription() As String
            Get
                Return Me.typeDescriptionField
            End Get
            Set
                Me.typeDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_DataTitle
        
        ''' <summary>
        ''' Describes one data field definition: its integer ID, its title, whether it is mandatory,
        ''' its field and category types, and a mask string. The class stores these values and does
        ''' not apply them to any data itself.
        ''' </summary>
        Private dataTitleIDField As Integer
        
        Private dataTitleField As String
        
        ''' <summary>
        ''' Mandatory defaults to False and is always serialized, so an unset record reads as not
        ''' mandatory.
        ''' </summary>
        Private mandatoryField As Boolean
        
        Private fieldTypeField As enFieldType
        
        Private categoryTypeField As enCategoryType
        
        ''' <summary>
        ''' Backs Mask, which is kept as an uninterpreted string. No code in this class applies it
        ''' to any value.
        ''' </summary>
        Private maskField As String
        
        '''<remarks/>
        Public Property DataTitleID() As Integer
            Get
                Return Me.dataTitleIDField
            End Get
            Set
                Me.dataTitleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DataTitle() As String
            Get
                Return Me.dataTitleField
            End Get
            Set
                Me.dataTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mandatory() As Boolean
            Get
                Return Me.mandatoryField
            End Get
            Set
                Me.mandatoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FieldType() As enFieldType
            Get
                Return Me.fieldTypeField
            End Get
            Set
                Me.fieldTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryType() As enCategoryType
            Get
                Return Me.categoryTypeField
            End Get
            Set
                Me.categoryTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mask() As String
            Get
                Return Me.maskField
            End Get
            Set
                Me.maskField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_DataTitleRequest
        
        ''' <summary>
        ''' Identifies which company's data titles to ask for. With an unset request, 0 is sent,
        ''' because Integer has no empty state here.
        ''' </summary>
        Private companyIDField As Integer
        
        ''' <summary>
        ''' Visitors defaults to False and is always written, so the request sends False unless the
        ''' caller sets it to True.
        ''' </summary>
        Private visitorsField As Boolean
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Visitors() As Boolean
            Get
                Return Me.visitorsField
            End Get
            Set
                Me.visitorsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_BadgeFormat
        
        ''' <summary>
        ''' A badge format lookup record. BadgeFormatID has the same name as
        ''' XML_ImportDataCardInfo.BadgeFormatID, which is how an import card entry can refer to one
        ''' of these records.
        ''' </summary>
        Private badgeFormatIDField As Integer
        
        Private badgeFormatDescriptionField As String
        
        ''' <summary>
        ''' Each badge format carries its owning company's ID. This lets a caller filter formats
        ''' down to the company of the cardholder being imported.
        ''' </summary>
        Private companyIDField As Integer
        
        '''<remarks/>
        Public Property BadgeFormatID() As Integer
            Get
                Return Me.badgeFormatIDField
            End Get
            Set
                Me.badgeFormatIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BadgeFormatDescription() As String
            Get
                Return Me.badgeFormatDescriptionField
            End Get
            Set
                Me.badgeFormatDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_TimeCode
        
        ''' <summary>
        ''' A time code lookup record. Its TimeCodeID has the same name as
        ''' XML_ImportDataAccessRights.TimeCodeID, so an access-right entry refers to one of these
        ''' by that number.
        ''' </summary>
        Private timeCodeIDField As Integer
        
        Private timeCodeDescriptionField As String
        
        ''' <summary>
        ''' Ties the time code to a company in the same way the badge format and access group
        ''' records do.
        ''' </summary>
        Private companyIDField As Integer
        
        '''<remarks/>
        Public Property TimeCodeID() As Integer
            Get
                Return Me.timeCodeIDField
            End Get
            Set
                Me.timeCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeCodeDescription() As String
            Get
                Return Me.timeCodeDescriptionField
            End Get
            Set
                Me.timeCodeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_AccessGroup
        
        ''' <summary>
        ''' An access group lookup record. AccessGroupID has the same name as the AccessGroupID on
        ''' XML_ImportDataAccessRights.
        ''' </summary>
        Private accessGroupIDField As Integer
        
        Private accessGroupDescriptionField As String
        
        ''' <summary>
        ''' Lets access groups be filtered by company before their IDs are placed into import
        ''' entries.
        ''' </summary>
        Private companyIDField As Integer
        
        '''<remarks/>
        Public Property AccessGroupID() As Integer
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccessGroupDescription() As String
            Get
                Return Me.accessGroupDescriptionField
            End Get
            Set
                Me.accessGroupDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataAccessRights
        
        ''' <summary>
        ''' An access-right entry is five integer IDs. Each starts at 0 and is always serialized, so
        ''' an entry that sets only AccessGroupID still sends 0 for TimeCodeID, ReaderID,
        ''' ReaderGroupID and AreaID.
        ''' </summary>
        Private timeCodeIDField As Integer
        
        Private accessGroupIDField As Integer
        
        ''' <summary>
        ''' ReaderID, ReaderGroupID and AreaID are stored independently. The class does not require
        ''' exactly one of them to be set.
        ''' </summary>
        Private readerIDField As Integer
        
        Private readerGroupIDField As Integer
        
        Private areaIDField As Integer
        
        '''<remarks/>
        Public Property TimeCodeID() As Integer
            Get
                Return Me.timeCodeIDField
            End Get
            Set
                Me.timeCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccessGroupID() As Integer
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReaderID() As Integer
            Get
                Return Me.readerIDField
            End Get
            Set
                Me.readerIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReaderGroupID() As Integer
            Get
                Return Me.readerGroupIDField
            End Get
            Set
                Me.readerGroupIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AreaID() As Integer
            Get
                Return Me.areaIDField
            End Get
            Set
                Me.areaIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataPersonalData
        
        ''' <summary>
        ''' One personal-data value for a cardholder: an integer ID paired with the value as text. A
        ''' cardholder carries an array of these, one element per value.
        ''' </summary>
        Private personalDataIDField As Integer
        
        ''' <summary>
        ''' Data is always a string, whatever kind of value it holds. Nothing leaves out the
        ''' element, while "" sends an empty one.
        ''' </summary>
        Private dataField As String
        
        '''<remarks/>
        Public Property PersonalDataID() As Integer
            Get
                Return Me.personalDataIDField
            End Get
            Set
                Me.personalDataIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataVisitorInfo
        
        ''' <summary>
        ''' Visitor details attached to a cardholder import. The string fields are left out of the
        ''' XML when they are Nothing.
        ''' </summary>
        Private representingField As String
        
        Private vehicleField As String
        
        ''' <summary>
        ''' ArrivalDateTime and DepartureDateTime are Date values that default to Date.MinValue and
        ''' are always written. The class does not check their order.
        ''' </summary>
        Private arrivalDateTimeField As Date
        
        Private departureDateTimeField As Date
        
        Private visitingField As String
        
        Private contactNumberField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' BusinessCard is raw bytes, sent inline in the message rather than as a separate
        ''' attachment.
        ''' </summary>
        Private businessCardField() As Byte
        
        '''<remarks/>
        Public Property Representing() As String
            Get
                Return Me.representingField
            End Get
            Set
                Me.representingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vehicle() As String
            Get
                Return Me.vehicleField
            End Get
            Set
                Me.vehicleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ArrivalDateTime() As Date
            Get
                Return Me.arrivalDateTimeField
            End Get
            Set
                Me.arrivalDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DepartureDateTime() As Date
            Get
                Return Me.departureDateTimeField
            End Get
            Set
                Me.departureDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Visiting() As String
            Get
                Return Me.visitingField
            End Get
            Set
                Me.visitingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactNumber() As String
            Get
                Return Me.contactNumberField
            End Get
            Set
                Me.contactNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property BusinessCard() As Byte()
            Get
                Return Me.businessCardField
            End Get
            Set
                Me.businessCardField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataCardInfo
        
        ''' <summary>
        ''' Card details for one card of an imported cardholder. Several numeric codes use Byte or
        ''' Short, which narrows the values they can hold.
        ''' </summary>
        Private cardFormatField As enCardFormat
        
        ''' <summary>
        ''' PIN is an Integer, so leading zeros are not kept. A PIN typed as 0042 is stored and sent
        ''' as 42. ExtendedPIN is a String and keeps the text exactly as given.
        ''' </summary>
        Private pINField As Integer
        
        Private activeDateField As Date
        
        ''' <summary>
        ''' ActiveDate and ExpiryDate are Date values that default to Date.MinValue and are always
        ''' serialized. The class does not check that ExpiryDate comes after ActiveDate.
        ''' </summary>
        Private expiryDateField As Date
        
        Private inactiveCommentField As String
        
        Private encryptionField As Integer
        
        ''' <summary>
        ''' Refers to an XML_BadgeFormat record by its BadgeFormatID. 0 is sent when it is not set.
        ''' </summary>
        Private badgeFormatIDField As Integer
        
        ''' <summary>
        ''' CardNumber is an Integer, so it can hold at most 2,147,483,647. A longer card number has
        ''' to fit within that range.
        ''' </summary>
        Private cardNumberField As Integer
        
        Private customerCodeField As Integer
        
        ''' <summary>
        ''' CardIssueLevel and CredentialIssueLevel are Bytes, which hold 0 to 255. With Option
        ''' Strict Off an Integer can be assigned implicitly. With VB's default overflow checking,
        ''' assigning 300 throws OverflowException at the assignment rather than at serialization.
        ''' </summary>
        Private cardIssueLevelField As Byte
        
        Private credentialIssueLevelField As Byte
        
        Private credentialNumberField As Integer
        
        ''' <summary>
        ''' The Short codes (system, agency, organisation and credential series) hold -32768 to
        ''' 32767. Out-of-range values fail at assignment in the same way as the Byte fields.
        ''' </summary>
        Private systemCodeField As Short
        
        Private agencyCodeField As Short
        
        Private personIdentifierField As Integer
        
        Private organisationCategoryField As Short
        
        Private organisationIdentifierField As Short
        
        Private organisationAssociationField As Short
        
        Private credentialSeriesCodeField As Short
        
        ''' <summary>
        ''' IDSCode is a String, so it keeps any leading zeros and letters exactly as given. Nothing
        ''' leaves out the element.
        ''' </summary>
        Private iDSCodeField As String
        
        Private extendedPINField As String
        
        '''<remarks/>
        Public Property CardFormat() As enCardFormat
            Get
                Return Me.cardFormatField
            End Get
            Set
                Me.cardFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PIN() As Integer
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActiveDate() As Date
            Get
                Return Me.activeDateField
            End Get
            Set
                Me.activeDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpiryDate() As Date
            Get
                Return Me.expiryDateField
            End Get
            Set
                Me.expiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InactiveComment() As String
            Get
                Return Me.inactiveCommentField
            End Get
            Set
                Me.inactiveCommentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Encryption() As Integer
            Get
                Return Me.encryptionField
            End Get
            Set
                Me.encryptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BadgeFormatID() As Integer
            Get
                Return Me.badgeFormatIDField
            End Get
            Set
                Me.badgeFormatIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardNumber() As Integer
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerCode() As Integer
            Get
                Return Me.customerCodeField
            End Get
            Set
                Me.customerCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardIssueLevel() As Byte
            Get
                Return Me.cardIssueLevelField
            End Get
            Set
                Me.cardIssueLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CredentialIssueLevel() As Byte
            Get
                Return Me.credentialIssueLevelField
            End Get
            Set
                Me.credentialIssueLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CredentialNumber() As Integer
            Get
                Return Me.credentialNumberField
            End Get
            Set
                Me.credentialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemCode() As Short
            Get
                Return Me.systemCodeField
            End Get
            Set
                Me.systemCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AgencyCode() As Short
            Get
                Return Me.agencyCodeField
            End Get
            Set
                Me.agencyCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PersonIdentifier() As Integer
            Get
                Return Me.personIdentifierField
            End Get
            Set
                Me.personIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganisationCategory() As Short
            Get
                Return Me.organisationCategoryField
            End Get
            Set
                Me.organisationCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganisationIdentifier() As Short
            Get
                Return Me.organisationIdentifierField
            End Get
            Set
                Me.organisationIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganisationAssociation() As Short
            Get
                Return Me.organisationAssociationField
            End Get
            Set
                Me.organisationAssociationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CredentialSeriesCode() As Short
            Get
                Return Me.credentialSeriesCodeField
            End Get
            Set
                Me.credentialSeriesCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IDSCode() As String
            Get
                Return Me.iDSCodeField
            End Get
            Set
                Me.iDSCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtendedPIN() As String
            Get
                Return Me.extendedPINField
            End Get
            Set
                Me.extendedPINField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataCardHolder
        
        ''' <summary>
        ''' One cardholder to import. ImportRequest says what to do with the record, and the scalar
        ''' fields identify the person. The four arrays that follow carry any number of card,
        ''' visitor, personal-data and access-right entries.
        ''' </summary>
        Private importRequestField As enImportRecordRequest
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        Private initLetField As String
        
        ''' <summary>
        ''' EmployeeReference is free text. Like the name fields, it is left out of the XML when it
        ''' is Nothing.
        ''' </summary>
        Private employeeReferenceField As String
        
        Private companyIDField As Integer
        
        ''' <summary>
        ''' AssignDefaultBadge defaults to False and is always serialized.
        ''' </summary>
        Private assignDefaultBadgeField As Boolean
        
        ''' <summary>
        ''' FaceImage and SignatureImage are sent as base64 text, so each image adds about a third
        ''' to the message size.
        ''' </summary>
        Private faceImageField() As Byte
        
        Private signatureImageField() As Byte
        
        ''' <summary>
        ''' Each of the four arrays is written as repeated elements named after its property,
        ''' directly inside the cardholder element. For example, two card entries become two sibling
        ''' ImportDataCardInfo elements. A Nothing array writes no elements, so readers should allow
        ''' for Nothing.
        ''' </summary>
        Private importDataCardInfoField() As XML_ImportDataCardInfo
        
        Private importDataVisitorInfoField() As XML_ImportDataVisitorInfo
        
        Private importDataPersonalDataField() As XML_ImportDataPersonalData
        
        Private importDataAccessRightsField() As XML_ImportDataAccessRights
        
        '''<remarks/>
        Public Property ImportRequest() As enImportRecordRequest
            Get
                Return Me.importRequestField
            End Get
            Set
                Me.importRequestField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InitLet() As String
            Get
                Return Me.initLetField
            End Get
            Set
                Me.initLetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmployeeReference() As String
            Get
                Return Me.employeeReferenceField
            End Get
            Set
                Me.employeeReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AssignDefaultBadge() As Boolean
            Get
                Return Me.assignDefaultBadgeField
            End Get
            Set
                Me.assignDefaultBadgeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property FaceImage() As Byte()
            Get
                Return Me.faceImageField
            End Get
            Set
                Me.faceImageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property SignatureImage() As Byte()
            Get
                Return Me.signatureImageField
            End Get
            Set
                Me.signatureImageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ImportDataCardInfo")>  _
        Public Property ImportDataCardInfo() As XML_ImportDataCardInfo()
            Get
                Return Me.importDataCardInfoField
            End Get
            Set
                ' Stores the array reference given, so entries the caller changes afterwards
                ' change what this cardholder serializes.
                Me.importDataCardInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ImportDataVisitorInfo")>  _
        Public Property ImportDataVisitorInfo() As XML_ImportDataVisitorInfo()
            Get
                Return Me.importDataVisitorInfoField
            End Get
            Set
                Me.importDataVisitorInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ImportDataPersonalData")>  _
        Public Property ImportDataPersonalData() As XML_ImportDataPersonalData()
            Get
                Return Me.importDataPersonalDataField
            End Get
            Set
                Me.importDataPersonalDataField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ImportDataAccessRights")>  _
        Public Property ImportDataAccessRights() As XML_ImportDataAccessRights()
            Get
                Return Me.importDataAccessRightsField
            End Get
            Set
                Me.importDataAccessRightsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataCardHolderDocument
        
        ''' <summary>
        ''' The root of an import request. ImportDataImmediately is a Boolean that defaults to False
        ''' and is always written.
        ''' </summary>
        Private importDataImmediatelyField As Boolean
        
        ''' <summary>
        ''' Each array element is written as a CardHolderImportData element directly under the
        ''' document. Their order follows the array index.
        ''' </summary>
        Private cardHolderImportDataField() As XML_ImportDataCardHolder
        
        '''<remarks/>
        Public Property ImportDataImmediately() As Boolean
            Get
                Return Me.importDataImmediatelyField
            End Get
            Set
                Me.importDataImmediatelyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CardHolderImportData")>  _
        Public Property CardHolderImportData() As XML_ImportDataCardHolder()
            Get
                Return Me.cardHolderImportDataField
            End Get
            Set
                Me.cardHolderImportDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataCardHolderStatus
        
        ''' <summary>
        ''' A per-cardholder import outcome. It carries the same identity fields as
        ''' XML_ImportDataCardHolder (the three name fields, the employee reference, the company ID
        ''' and ImportRequest), which lets a caller pair each status with a submitted record by
        ''' comparing them.
        ''' </summary>
        Private lastNameField As String
        
        Private firstNameField As String
        
        Private initLetField As String
        
        Private employeeReferenceField As String
        
        Private companyIDField As Integer
        
        Private importRequestField As enImportRecordRequest
        
        ''' <summary>
        ''' ImportResult holds the outcome as a typed value. ImportResultDescription holds it as
        ''' text. The class does not tie the text to the value.
        ''' </summary>
        Private importResultField As enImportRecordResult
        
        Private importResultDescriptionField As String
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InitLet() As String
            Get
                Return Me.initLetField
            End Get
            Set
                Me.initLetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmployeeReference() As String
            Get
                Return Me.employeeReferenceField
            End Get
            Set
                Me.employeeReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImportRequest() As enImportRecordRequest
            Get
                Return Me.importRequestField
            End Get
            Set
                Me.importRequestField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImportResult() As enImportRecordResult
            Get
                Return Me.importResultField
            End Get
            Set
                Me.importResultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImportResultDescription() As String
            Get
                Return Me.importResultDescriptionField
            End Get
            Set
                Me.importResultDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportDataCardHolderStatusDocument
        
        ''' <summary>
        ''' The root of an import reply. BatchReference is a string label for the batch, followed by
        ''' status entries written as repeated CardHolderImportDataStatus elements.
        ''' </summary>
        Private batchReferenceField As String
        
        ''' <summary>
        ''' Nothing or an empty array both mean no status elements were present. Check for Nothing
        ''' before looping over it.
        ''' </summary>
        Private cardHolderImportDataStatusField() As XML_ImportDataCardHolderStatus
        
        '''<remarks/>
        Public Property BatchReference() As String
            Get
                Return Me.batchReferenceField
            End Get
            Set
                Me.batchReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CardHolderImportDataStatus")>  _
        Public Property CardHolderImportDataStatus() As XML_ImportDataCardHolderStatus()
            Get
                Return Me.cardHolderImportDataStatusField
            End Get
            Set
                Me.cardHolderImportDataStatusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://QUARIRIA.com")>  _
    Public Class XML_ImportRecordRequest
        
        ''' <summary>
        ''' One entry in the list of import request kinds. It pairs a value of the same type as
        ''' ImportRequest on the cardholder and status classes with a readable description.
        ''' </summary>
        Private importRecordRequestField As enImportRecordRequest
        
        Private importRecordRequestDescriptionField As String
        
        '''<remarks/>
        Public Property ImportRecordRequest() As enImportRecordRequest
            Get
                Return Me.importRecordRequestField
            End Get
            Set
                Me.importRecordRequestField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImportRecordRequestDescription() As String
            Get
                Return Me.importRecordRequestDescriptionField
            End Get
            Set
                Me.importRecordRequestDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIALoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values produced by the completed call. Result reads only element 0, which
        ''' holds the return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The base class stores
        ''' the exception, the cancelled flag and the caller's user state for the standard Error,
        ''' Cancelled and UserState properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as passed. Nothing here checks that it is non-empty.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' If Error is set, this throws a TargetInvocationException wrapping it. Otherwise,
                ' if Cancelled is True, it throws InvalidOperationException. A failed or cancelled
                ' call therefore never returns a value from Result.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Boolean follows VB rules. A Nothing element gives False,
                ' and a string such as "True" is converted. An empty results array throws
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetSystemParametersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same construction as the other completion classes: the base class keeps the error, the
        ''' cancellation and the user state, and this class keeps the results array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_SystemParameters
            Get
                ' Errors and cancellation are raised before the cast, as in
                ' QUARIRIALoginCompletedEventArgs.
                Me.RaiseExceptionIfNecessary
                ' CType to a class type leaves Nothing as Nothing and throws InvalidCastException
                ' if element 0 holds some other type.
                Return CType(Me.results(0),XML_SystemParameters)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetImportRecordRequestsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result here is an array of import request kinds, taken from element 0 of this array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_ImportRecordRequest()
            Get
                ' Throws for an error or a cancellation before any cast, so a handler should read
                ' Result only after checking Error and Cancelled, or inside a Try block.
                Me.RaiseExceptionIfNecessary
                ' The cast returns the array stored in results(0) itself. It may be Nothing, so
                ' check before iterating.
                Return CType(Me.results(0),XML_ImportRecordRequest())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetImportCardHolderDataStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the outcome of the call that returns the current status of a cardholder import.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_ImportDataCardHolderStatusDocument
            Get
                ' Raises the stored error or cancellation before element 0 is read.
                Me.RaiseExceptionIfNecessary
                ' This has the same result type as QUARIRIAImportCardHolderDataCompletedEventArgs,
                ' so one handler can read both replies.
                Return CType(Me.results(0),XML_ImportDataCardHolderStatusDocument)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAImportCardHolderDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built only from inside the assembly, like the other completion classes, because the
        ''' constructor is Friend.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_ImportDataCardHolderStatusDocument
            Get
                ' The order matters: checking first means a failed import surfaces as its own
                ' exception rather than as a cast or index error on the results array.
                Me.RaiseExceptionIfNecessary
                ' Returns the status document itself, whose CardHolderImportDataStatus array may
                ' be Nothing if the reply held no status elements.
                Return CType(Me.results(0),XML_ImportDataCardHolderStatusDocument)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetAccessGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The completion arguments for the access group lookup. Result returns the records whose
        ''' AccessGroupID values can be used in XML_ImportDataAccessRights entries.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_AccessGroup()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 becomes an XML_AccessGroup array. Nothing is returned as Nothing, and
                ' any other type throws InvalidCastException.
                Return CType(Me.results(0),XML_AccessGroup())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetTimeCodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The completion arguments for the time code lookup. Result returns the records whose
        ''' TimeCodeID values can be used in access-right entries.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_TimeCode()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast does not copy the array. A handler that changes the returned array
                ' changes the array held by this event argument.
                Return CType(Me.results(0),XML_TimeCode())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QUARIRIAGetBadgeFormatsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The completion arguments for the badge format lookup. Result returns the records whose
        ''' BadgeFormatID values can be used in XML_ImportDataCardInfo.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XML_BadgeFormat()
            Get
                ' As elsewhere, this throws if the call failed or was cancelled, so Result is
                ' valid only for a successful call.
                Me.RaiseExceptionIfNecessary
                ' The returned array may be Nothing or empty. Filter by CompanyID before picking a
                ' BadgeFormatID for a given cardholder.
                Return CType(Me.results(0),XML_BadgeFormat())
            End Get
        End Property
    End Class
    
End Namespace
