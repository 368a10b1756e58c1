' Holds one employee record for XML exchange with a web service. Each piece of data lives in a
' private backing field behind a public property, and the property's attributes tell XmlSerializer
' the element name, its position in the sequence and how it is encoded. Each Integer, Boolean and
' Date member is paired with an XmlIgnore'd ...Specified flag, and that flag decides whether the
' value is written at all, so callers must set both the value and its flag. Every setter stores
' its value and then calls RaisePropertyChanged with the property's own name, so bound UI or other
' listeners see edits made by code and by deserialization alike.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Serializable allows runtime serialization of the private fields. DebuggerStepThrough makes
    ''' the debugger step over these one-line accessors. DesignerCategory("code") stops the IDE from
    ''' opening the class in a visual designer. XmlType keeps the class name as the schema type name
    ''' and places it in the service's XML namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class employeeInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each value-typed field is followed by a matching ...FieldSpecified flag, and the two are
        ''' read as a pair. A Boolean, Integer or Date cannot be Nothing, and its default (False, 0,
        ''' Date.MinValue) would look like a real value without the flag. Every flag starts False
        ''' and every reference field starts Nothing, so a freshly created instance serializes to an
        ''' empty employee element.
        ''' </summary>
        Private acActiveField As Boolean
        
        Private acActiveFieldSpecified As Boolean
        
        Private accessBlockedField As Boolean
        
        Private accessBlockedFieldSpecified As Boolean
        
        ''' <summary>
        ''' This is a plain Integer with no range check anywhere in the class. Any value from
        ''' Integer.MinValue to Integer.MaxValue is accepted, and it goes out as written once
        ''' accessBlockedTimeTableFieldSpecified is True.
        ''' </summary>
        Private accessBlockedTimeTableField As Integer
        
        Private accessBlockedTimeTableFieldSpecified As Boolean
        
        ''' <summary>
        ''' Array fields have no Specified flag. A Nothing array writes no elements, and an empty
        ''' array also writes none, so the receiving side cannot tell the two apart.
        ''' </summary>
        Private accessProfileEmployeeItemInfosField() As accessProfileEmployeeItemInfo
        
        Private activeField As Boolean
        
        Private activeFieldSpecified As Boolean
        
        ''' <summary>
        ''' String fields need no flag because Nothing already suppresses the element. An empty
        ''' string, by contrast, is written as an empty element, so Nothing and "" differ on the
        ''' wire.
        ''' </summary>
        Private addressField As String
        
        Private authenticationMethodField As Integer
        
        Private authenticationMethodFieldSpecified As Boolean
        
        Private badgeItemInfosField() As badgeItemInfo
        
        ''' <summary>
        ''' The default here is Date.MinValue, which is midnight on 1 January of year 1. That value
        ''' stays local and is never sent unless birthDateFieldSpecified is set to True.
        ''' </summary>
        Private birthDateField As Date
        
        Private birthDateFieldSpecified As Boolean
        
        Private calendarDayGroup1Field As Integer
        
        Private calendarDayGroup1FieldSpecified As Boolean
        
        Private calendarDayGroup2Field As Integer
        
        Private calendarDayGroup2FieldSpecified As Boolean
        
        Private cityField As String
        
        ''' <summary>
        ''' Each of the four clearExisting... Boolean fields that start here has its own flag. For
        ''' each one, an explicit False and an absent element are therefore two separate states.
        ''' </summary>
        Private clearExistingAccessProfilesField As Boolean
        
        Private clearExistingAccessProfilesFieldSpecified As Boolean
        
        Private clearExistingBadgeItemInfosField As Boolean
        
        Private clearExistingBadgeItemInfosFieldSpecified As Boolean
        
        Private clearExistingEmployeeUserRoleItemInfosField As Boolean
        
        Private clearExistingEmployeeUserRoleItemInfosFieldSpecified As Boolean
        
        Private clearExistingPhotoField As Boolean
        
        Private clearExistingPhotoFieldSpecified As Boolean
        
        Private companyField As Integer
        
        Private companyFieldSpecified As Boolean
        
        Private contractCodeField As String
        
        Private countryField As Integer
        
        Private countryFieldSpecified As Boolean
        
        Private departmentField As Integer
        
        Private departmentFieldSpecified As Boolean
        
        Private disableParkingPresenceCheckField As Boolean
        
        Private disableParkingPresenceCheckFieldSpecified As Boolean
        
        Private displayNameField As String
        
        Private emailAddressField As String
        
        Private employeeClassField As Integer
        
        Private employeeClassFieldSpecified As Boolean
        
        Private employeeCodeField As String
        
        Private employeeUserRoleItemInfosField() As employeeUserRoleItemInfo
        
        Private firstNameField As String
        
        Private freeFieldItemInfosField() As freeFieldItemInfo
        
        Private functionKeyGroupField As Integer
        
        Private functionKeyGroupFieldSpecified As Boolean
        
        Private gsmField As String
        
        Private ignoreAntiPassbackField As Boolean
        
        Private ignoreAntiPassbackFieldSpecified As Boolean
        
        Private inServiceStartDateField As Date
        
        Private inServiceStartDateFieldSpecified As Boolean
        
        Private inServiceStopDateField As Date
        
        Private inServiceStopDateFieldSpecified As Boolean
        
        Private infoPeriodResultGroupField As Integer
        
        Private infoPeriodResultGroupFieldSpecified As Boolean
        
        Private lastNameField As String
        
        Private leaveUnlockedNetworkItemGroupField As Integer
        
        Private leaveUnlockedNetworkItemGroupFieldSpecified As Boolean
        
        Private licensePlateField As String
        
        Private localeIdGroupField As Integer
        
        Private localeIdGroupFieldSpecified As Boolean
        
        Private logonDisabledField As Boolean
        
        Private logonDisabledFieldSpecified As Boolean
        
        Private managerField As Integer
        
        Private managerFieldSpecified As Boolean
        
        Private masterModeField As Boolean
        
        Private masterModeFieldSpecified As Boolean
        
        Private middleNameField As String
        
        Private nameSuffixField As Integer
        
        Private nameSuffixFieldSpecified As Boolean
        
        ''' <summary>
        ''' This field holds the photo's bytes themselves, not base64 text. Conversion to and from
        ''' base64 happens only while the object is being serialized or deserialized.
        ''' </summary>
        Private photoField() As Byte
        
        Private photoDateField As Date
        
        Private photoDateFieldSpecified As Boolean
        
        Private postalCodeField As String
        
        Private realmField As Integer
        
        Private realmFieldSpecified As Boolean
        
        Private subParkingGroupField As Integer
        
        Private subParkingGroupFieldSpecified As Boolean
        
        Private taActiveField As Boolean
        
        Private taActiveFieldSpecified As Boolean
        
        Private taExceptionNetworkItemGroupField As Integer
        
        Private taExceptionNetworkItemGroupFieldSpecified As Boolean
        
        Private taNetworkItemGroupField As Integer
        
        Private taNetworkItemGroupFieldSpecified As Boolean
        
        Private telephoneField As String
        
        Private timeZoneField As Integer
        
        Private timeZoneFieldSpecified As Boolean
        
        Private titleField As Integer
        
        Private titleFieldSpecified As Boolean
        
        ''' <summary>
        ''' userName is the last field and has no flag, like the other strings; only Nothing keeps
        ''' its element out of the XML.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' Order:=0 makes this element first in the serialized sequence. Once any member uses
        ''' Order, XmlSerializer requires it on every serialized member, so a new property needs its
        ''' own Order value, for example 55 after userName's 54.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property acActive() As Boolean
            Get
                Return Me.acActiveField
            End Get
            Set
                ' The field is stored before the event fires, so a handler that reads acActive
                ' already sees the new value. The event also fires when the value has not changed,
                ' because nothing compares the old and new values first.
                Me.acActiveField = value
                Me.RaisePropertyChanged("acActive")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML, yet XmlSerializer still matches it to
        ''' acActive by its name. When writing, acActive is skipped unless this is True; when
        ''' reading, this is set to True if an acActive element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property acActiveSpecified() As Boolean
            Get
                Return Me.acActiveFieldSpecified
            End Get
            Set
                ' Setting the flag leaves acActiveField untouched. Turning it off keeps the stored
                ' value in memory but stops it from being sent, and turning it back on sends that
                ' old value again.
                Me.acActiveFieldSpecified = value
                Me.RaisePropertyChanged("acActiveSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Form Unqualified writes this element without a namespace, even though the enclosing type
        ''' has one, and every element in the class uses the same setting. A receiver that expects
        ''' qualified child elements would not match them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property accessBlocked() As Boolean
            Get
                Return Me.accessBlockedField
            End Get
            Set
                ' As in every setter here, the new value is taken without validation; a True or
                ' False is stored exactly as given.
                Me.accessBlockedField = value
                Me.RaisePropertyChanged("accessBlocked")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: accessBlocked = True with this flag still False produces no accessBlocked
        ''' element at all, so the value never reaches the service.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property accessBlockedSpecified() As Boolean
            Get
                Return Me.accessBlockedFieldSpecified
            End Get
            Set
                Me.accessBlockedFieldSpecified = value
                Me.RaisePropertyChanged("accessBlockedSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places this element after accessBlocked and before the access-profile list,
        ''' whichever order the properties are assigned in code.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property accessBlockedTimeTable() As Integer
            Get
                Return Me.accessBlockedTimeTableField
            End Get
            Set
                Me.accessBlockedTimeTableField = value
                Me.RaisePropertyChanged("accessBlockedTimeTable")
            End Set
        End Property
        
        ''' <summary>
        ''' On deserialization, an absent accessBlockedTimeTable element leaves this False and the
        ''' Integer at 0. Callers should check this flag before trusting a 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property accessBlockedTimeTableSpecified() As Boolean
            Get
                Return Me.accessBlockedTimeTableFieldSpecified
            End Get
            Set
                Me.accessBlockedTimeTableFieldSpecified = value
                Me.RaisePropertyChanged("accessBlockedTimeTableSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement with an explicit name on an array flattens it: each item becomes its own
        ''' accessProfileEmployeeItemInfos element directly inside the employee element, with no
        ''' wrapper. IsNullable True writes a Nothing entry as an xsi:nil element instead of
        ''' dropping it, so an array {a, Nothing, b} yields three elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("accessProfileEmployeeItemInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property accessProfileEmployeeItemInfos() As accessProfileEmployeeItemInfo()
            Get
                Return Me.accessProfileEmployeeItemInfosField
            End Get
            Set
                ' Only the caller's array reference is stored. Later changes to items inside that
                ' same array alter this object's content without raising PropertyChanged; only
                ' assigning a new array raises it.
                Me.accessProfileEmployeeItemInfosField = value
                Me.RaisePropertyChanged("accessProfileEmployeeItemInfos")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 puts active right after the whole run of access-profile elements. Inserting a
        ''' new member between them would mean renumbering every later Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("active")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property activeSpecified() As Boolean
            Get
                Return Me.activeFieldSpecified
            End Get
            Set
                ' This is set independently of active. Deserializing an element with text true
                ' sets both active and this flag, raising two PropertyChanged events in a row.
                Me.activeFieldSpecified = value
                Me.RaisePropertyChanged("activeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' address is written as one text node. Line breaks or characters such as &amp; and &lt;
        ''' are escaped by the XML writer, not by this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("address")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: authenticationMethod = 2 with authenticationMethodSpecified left False is
        ''' sent as if no method were given, because the element is omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property authenticationMethod() As Integer
            Get
                Return Me.authenticationMethodField
            End Get
            Set
                Me.authenticationMethodField = value
                Me.RaisePropertyChanged("authenticationMethod")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property authenticationMethodSpecified() As Boolean
            Get
                Return Me.authenticationMethodFieldSpecified
            End Get
            Set
                ' The setter raises "authenticationMethodSpecified", not "authenticationMethod". A
                ' listener bound only to the value property is not told when transmission is
                ' turned on or off.
                Me.authenticationMethodFieldSpecified = value
                Me.RaisePropertyChanged("authenticationMethodSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This list uses the same flattened layout as the access-profile list. At Order 7, all
        ''' badge elements appear as one contiguous run between authenticationMethod and birthDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("badgeItemInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=7)>  _
        Public Property badgeItemInfos() As badgeItemInfo()
            Get
                Return Me.badgeItemInfosField
            End Get
            Set
                Me.badgeItemInfosField = value
                Me.RaisePropertyChanged("badgeItemInfos")
            End Set
        End Property
        
        ''' <summary>
        ''' A Date is written in xs:dateTime form, time part included. A value whose Kind is Local
        ''' or Utc also carries an offset or Z, so a date-only birthday still travels with a
        ''' midnight time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property birthDate() As Date
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
                Me.RaisePropertyChanged("birthDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property birthDateSpecified() As Boolean
            Get
                Return Me.birthDateFieldSpecified
            End Get
            Set
                ' If this is True while birthDate is still Date.MinValue, the year-1 default is
                ' sent as though it were a real date.
                Me.birthDateFieldSpecified = value
                Me.RaisePropertyChanged("birthDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' calendarDayGroup1 and calendarDayGroup2 are independent members with independent flags.
        ''' Flagging one says nothing about the other, and each needs its own ...Specified set to
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property calendarDayGroup1() As Integer
            Get
                Return Me.calendarDayGroup1Field
            End Get
            Set
                Me.calendarDayGroup1Field = value
                Me.RaisePropertyChanged("calendarDayGroup1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property calendarDayGroup1Specified() As Boolean
            Get
                Return Me.calendarDayGroup1FieldSpecified
            End Get
            Set
                Me.calendarDayGroup1FieldSpecified = value
                Me.RaisePropertyChanged("calendarDayGroup1Specified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10 keeps this element directly after calendarDayGroup1 in the XML, so the two
        ''' always appear adjacent when both are flagged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property calendarDayGroup2() As Integer
            Get
                Return Me.calendarDayGroup2Field
            End Get
            Set
                Me.calendarDayGroup2Field = value
                Me.RaisePropertyChanged("calendarDayGroup2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property calendarDayGroup2Specified() As Boolean
            Get
                Return Me.calendarDayGroup2FieldSpecified
            End Get
            Set
                Me.calendarDayGroup2FieldSpecified = value
                Me.RaisePropertyChanged("calendarDayGroup2Specified")
            End Set
        End Property
        
        ''' <summary>
        ''' city follows the string rule: Nothing omits the element, while "" writes an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("city")
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean is written as the text true or false. With clearExistingAccessProfiles = False
        ''' and its flag True, the element false is sent; with the flag False, nothing is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property clearExistingAccessProfiles() As Boolean
            Get
                Return Me.clearExistingAccessProfilesField
            End Get
            Set
                Me.clearExistingAccessProfilesField = value
                Me.RaisePropertyChanged("clearExistingAccessProfiles")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property clearExistingAccessProfilesSpecified() As Boolean
            Get
                Return Me.clearExistingAccessProfilesFieldSpecified
            End Get
            Set
                ' The value and its flag come as a separate pair for every clearExisting...
                ' member, so setting one pair never switches on another.
                Me.clearExistingAccessProfilesFieldSpecified = value
                Me.RaisePropertyChanged("clearExistingAccessProfilesSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 13 means this element follows clearExistingAccessProfiles in the output, well
        ''' after the badge list at Order 7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property clearExistingBadgeItemInfos() As Boolean
            Get
                Return Me.clearExistingBadgeItemInfosField
            End Get
            Set
                Me.clearExistingBadgeItemInfosField = value
                Me.RaisePropertyChanged("clearExistingBadgeItemInfos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property clearExistingBadgeItemInfosSpecified() As Boolean
            Get
                Return Me.clearExistingBadgeItemInfosFieldSpecified
            End Get
            Set
                Me.clearExistingBadgeItemInfosFieldSpecified = value
                Me.RaisePropertyChanged("clearExistingBadgeItemInfosSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This Boolean pair follows the same write rule as the other clearExisting... members; the
        ''' element appears only when its Specified flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property clearExistingEmployeeUserRoleItemInfos() As Boolean
            Get
                Return Me.clearExistingEmployeeUserRoleItemInfosField
            End Get
            Set
                Me.clearExistingEmployeeUserRoleItemInfosField = value
                Me.RaisePropertyChanged("clearExistingEmployeeUserRoleItemInfos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property clearExistingEmployeeUserRoleItemInfosSpecified() As Boolean
            Get
                Return Me.clearExistingEmployeeUserRoleItemInfosFieldSpecified
            End Get
            Set
                Me.clearExistingEmployeeUserRoleItemInfosFieldSpecified = value
                Me.RaisePropertyChanged("clearExistingEmployeeUserRoleItemInfosSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This member is separate from photo. The two can be set in any combination, and nothing
        ''' here checks them against each other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property clearExistingPhoto() As Boolean
            Get
                Return Me.clearExistingPhotoField
            End Get
            Set
                Me.clearExistingPhotoField = value
                Me.RaisePropertyChanged("clearExistingPhoto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property clearExistingPhotoSpecified() As Boolean
            Get
                Return Me.clearExistingPhotoFieldSpecified
            End Get
            Set
                Me.clearExistingPhotoFieldSpecified = value
                Me.RaisePropertyChanged("clearExistingPhotoSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' company is a plain Integer. The element text is the decimal form of the value, so 7 is
        ''' written as 7 and -1 as -1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property company() As Integer
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
                Me.RaisePropertyChanged("company")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property companySpecified() As Boolean
            Get
                Return Me.companyFieldSpecified
            End Get
            Set
                Me.companyFieldSpecified = value
                Me.RaisePropertyChanged("companySpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' contractCode is a string, so a code with leading zeros such as 007 keeps them. The
        ''' Integer members would lose them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property contractCode() As String
            Get
                Return Me.contractCodeField
            End Get
            Set
                Me.contractCodeField = value
                Me.RaisePropertyChanged("contractCode")
            End Set
        End Property
        
        ''' <summary>
        ''' country is numeric here, not text, and is sent only with countrySpecified True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property country() As Integer
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
                Me.RaisePropertyChanged("country")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property countrySpecified() As Boolean
            Get
                Return Me.countryFieldSpecified
            End Get
            Set
                Me.countryFieldSpecified = value
                Me.RaisePropertyChanged("countrySpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' When department's element is missing on input, department stays 0 and
        ''' departmentSpecified stays False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property department() As Integer
            Get
                Return Me.departmentField
            End Get
            Set
                Me.departmentField = value
                Me.RaisePropertyChanged("department")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property departmentSpecified() As Boolean
            Get
                Return Me.departmentFieldSpecified
            End Get
            Set
                Me.departmentFieldSpecified = value
                Me.RaisePropertyChanged("departmentSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The name carries no meaning inside this class: the Boolean is simply stored and sent
        ''' under its flag like every other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property disableParkingPresenceCheck() As Boolean
            Get
                Return Me.disableParkingPresenceCheckField
            End Get
            Set
                Me.disableParkingPresenceCheckField = value
                Me.RaisePropertyChanged("disableParkingPresenceCheck")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property disableParkingPresenceCheckSpecified() As Boolean
            Get
                Return Me.disableParkingPresenceCheckFieldSpecified
            End Get
            Set
                Me.disableParkingPresenceCheckFieldSpecified = value
                Me.RaisePropertyChanged("disableParkingPresenceCheckSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' displayName is stored independently of firstName, middleName and lastName. Nothing here
        ''' derives it from them or keeps them in sync.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property displayName() As String
            Get
                Return Me.displayNameField
            End Get
            Set
                Me.displayNameField = value
                Me.RaisePropertyChanged("displayName")
            End Set
        End Property
        
        ''' <summary>
        ''' There is no format check. Any string, valid address or not, is stored and sent
        ''' unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property emailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
                Me.RaisePropertyChanged("emailAddress")
            End Set
        End Property
        
        ''' <summary>
        ''' employeeClass follows the same Integer-plus-flag rule; only a True flag puts it on the
        ''' wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property employeeClass() As Integer
            Get
                Return Me.employeeClassField
            End Get
            Set
                Me.employeeClassField = value
                Me.RaisePropertyChanged("employeeClass")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property employeeClassSpecified() As Boolean
            Get
                Return Me.employeeClassFieldSpecified
            End Get
            Set
                Me.employeeClassFieldSpecified = value
                Me.RaisePropertyChanged("employeeClassSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' employeeCode is a string, so it has no flag and is sent whenever it is not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property employeeCode() As String
            Get
                Return Me.employeeCodeField
            End Get
            Set
                Me.employeeCodeField = value
                Me.RaisePropertyChanged("employeeCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Each role item is emitted as a repeated employeeUserRoleItemInfos element at Order 25,
        ''' and a Nothing entry becomes xsi:nil. Replacing the whole array raises PropertyChanged
        ''' once; editing items in place raises nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("employeeUserRoleItemInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=25)>  _
        Public Property employeeUserRoleItemInfos() As employeeUserRoleItemInfo()
            Get
                Return Me.employeeUserRoleItemInfosField
            End Get
            Set
                Me.employeeUserRoleItemInfosField = value
                Me.RaisePropertyChanged("employeeUserRoleItemInfos")
            End Set
        End Property
        
        ''' <summary>
        ''' firstName and lastName are far apart in the sequence (Order 26 and 34), so the XML shows
        ''' them separated by the other members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("firstName")
            End Set
        End Property
        
        ''' <summary>
        ''' freeFieldItemInfos is a third flattened list. Its items are written in array index
        ''' order, and that order is kept on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("freeFieldItemInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=27)>  _
        Public Property freeFieldItemInfos() As freeFieldItemInfo()
            Get
                Return Me.freeFieldItemInfosField
            End Get
            Set
                Me.freeFieldItemInfosField = value
                Me.RaisePropertyChanged("freeFieldItemInfos")
            End Set
        End Property
        
        ''' <summary>
        ''' functionKeyGroup is an Integer pair like the other group members, sent only when
        ''' functionKeyGroupSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property functionKeyGroup() As Integer
            Get
                Return Me.functionKeyGroupField
            End Get
            Set
                Me.functionKeyGroupField = value
                Me.RaisePropertyChanged("functionKeyGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property functionKeyGroupSpecified() As Boolean
            Get
                Return Me.functionKeyGroupFieldSpecified
            End Get
            Set
                Me.functionKeyGroupFieldSpecified = value
                Me.RaisePropertyChanged("functionKeyGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' gsm and telephone are independent strings with no format rules in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property gsm() As String
            Get
                Return Me.gsmField
            End Get
            Set
                Me.gsmField = value
                Me.RaisePropertyChanged("gsm")
            End Set
        End Property
        
        ''' <summary>
        ''' ignoreAntiPassback is a Boolean pair. A stored True is kept off the wire until
        ''' ignoreAntiPassbackSpecified is also True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
        Public Property ignoreAntiPassback() As Boolean
            Get
                Return Me.ignoreAntiPassbackField
            End Get
            Set
                Me.ignoreAntiPassbackField = value
                Me.RaisePropertyChanged("ignoreAntiPassback")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ignoreAntiPassbackSpecified() As Boolean
            Get
                Return Me.ignoreAntiPassbackFieldSpecified
            End Get
            Set
                Me.ignoreAntiPassbackFieldSpecified = value
                Me.RaisePropertyChanged("ignoreAntiPassbackSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' inServiceStartDate follows the xs:dateTime rule described for birthDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=31)>  _
        Public Property inServiceStartDate() As Date
            Get
                Return Me.inServiceStartDateField
            End Get
            Set
                Me.inServiceStartDateField = value
                Me.RaisePropertyChanged("inServiceStartDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property inServiceStartDateSpecified() As Boolean
            Get
                Return Me.inServiceStartDateFieldSpecified
            End Get
            Set
                Me.inServiceStartDateFieldSpecified = value
                Me.RaisePropertyChanged("inServiceStartDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This date is not compared with inServiceStartDate. A stop date earlier than the start
        ''' date is stored and sent unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=32)>  _
        Public Property inServiceStopDate() As Date
            Get
                Return Me.inServiceStopDateField
            End Get
            Set
                Me.inServiceStopDateField = value
                Me.RaisePropertyChanged("inServiceStopDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property inServiceStopDateSpecified() As Boolean
            Get
                Return Me.inServiceStopDateFieldSpecified
            End Get
            Set
                ' Clearing this flag while inServiceStartDateSpecified stays True sends only the
                ' start date.
                Me.inServiceStopDateFieldSpecified = value
                Me.RaisePropertyChanged("inServiceStopDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' infoPeriodResultGroup follows the same flagged Integer rule as the other group members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=33)>  _
        Public Property infoPeriodResultGroup() As Integer
            Get
                Return Me.infoPeriodResultGroupField
            End Get
            Set
                Me.infoPeriodResultGroupField = value
                Me.RaisePropertyChanged("infoPeriodResultGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property infoPeriodResultGroupSpecified() As Boolean
            Get
                Return Me.infoPeriodResultGroupFieldSpecified
            End Get
            Set
                Me.infoPeriodResultGroupFieldSpecified = value
                Me.RaisePropertyChanged("infoPeriodResultGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' lastName is a string with no flag; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=34)>  _
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("lastName")
            End Set
        End Property
        
        ''' <summary>
        ''' leaveUnlockedNetworkItemGroup follows the flagged Integer rule; the default 0 goes out
        ''' only if its flag is set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=35)>  _
        Public Property leaveUnlockedNetworkItemGroup() As Integer
            Get
                Return Me.leaveUnlockedNetworkItemGroupField
            End Get
            Set
                Me.leaveUnlockedNetworkItemGroupField = value
                Me.RaisePropertyChanged("leaveUnlockedNetworkItemGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property leaveUnlockedNetworkItemGroupSpecified() As Boolean
            Get
                Return Me.leaveUnlockedNetworkItemGroupFieldSpecified
            End Get
            Set
                Me.leaveUnlockedNetworkItemGroupFieldSpecified = value
                Me.RaisePropertyChanged("leaveUnlockedNetworkItemGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' licensePlate is a string, so spaces and dashes are kept exactly as assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=36)>  _
        Public Property licensePlate() As String
            Get
                Return Me.licensePlateField
            End Get
            Set
                Me.licensePlateField = value
                Me.RaisePropertyChanged("licensePlate")
            End Set
        End Property
        
        ''' <summary>
        ''' localeIdGroup is sent at Order 37 whenever localeIdGroupSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=37)>  _
        Public Property localeIdGroup() As Integer
            Get
                Return Me.localeIdGroupField
            End Get
            Set
                Me.localeIdGroupField = value
                Me.RaisePropertyChanged("localeIdGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property localeIdGroupSpecified() As Boolean
            Get
                Return Me.localeIdGroupFieldSpecified
            End Get
            Set
                Me.localeIdGroupFieldSpecified = value
                Me.RaisePropertyChanged("localeIdGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' logonDisabled follows the same Boolean-plus-flag rule as the other switches.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=38)>  _
        Public Property logonDisabled() As Boolean
            Get
                Return Me.logonDisabledField
            End Get
            Set
                Me.logonDisabledField = value
                Me.RaisePropertyChanged("logonDisabled")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property logonDisabledSpecified() As Boolean
            Get
                Return Me.logonDisabledFieldSpecified
            End Get
            Set
                Me.logonDisabledFieldSpecified = value
                Me.RaisePropertyChanged("logonDisabledSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' manager is an Integer, not an object. It carries a number only, and nothing here
        ''' resolves that number to another record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=39)>  _
        Public Property manager() As Integer
            Get
                Return Me.managerField
            End Get
            Set
                Me.managerField = value
                Me.RaisePropertyChanged("manager")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property managerSpecified() As Boolean
            Get
                Return Me.managerFieldSpecified
            End Get
            Set
                Me.managerFieldSpecified = value
                Me.RaisePropertyChanged("managerSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' masterMode, at Order 40, is written as true or false when its flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=40)>  _
        Public Property masterMode() As Boolean
            Get
                Return Me.masterModeField
            End Get
            Set
                Me.masterModeField = value
                Me.RaisePropertyChanged("masterMode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property masterModeSpecified() As Boolean
            Get
                Return Me.masterModeFieldSpecified
            End Get
            Set
                Me.masterModeFieldSpecified = value
                Me.RaisePropertyChanged("masterModeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' middleName is a string; "" writes an empty element, and Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=41)>  _
        Public Property middleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
                Me.RaisePropertyChanged("middleName")
            End Set
        End Property
        
        ''' <summary>
        ''' nameSuffix is an Integer, not text, and is sent only when nameSuffixSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=42)>  _
        Public Property nameSuffix() As Integer
            Get
                Return Me.nameSuffixField
            End Get
            Set
                Me.nameSuffixField = value
                Me.RaisePropertyChanged("nameSuffix")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nameSuffixSpecified() As Boolean
            Get
                Return Me.nameSuffixFieldSpecified
            End Get
            Set
                Me.nameSuffixFieldSpecified = value
                Me.RaisePropertyChanged("nameSuffixSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType base64Binary encodes the bytes as base64 text. Every 3 bytes become 4
        ''' characters, so a 300-byte photo is written as 400 characters, and a Nothing array writes
        ''' no photo element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=43)>  _
        Public Property photo() As Byte()
            Get
                Return Me.photoField
            End Get
            Set
                ' The array reference is kept as is, so a caller that later overwrites bytes in
                ' the same array changes what will be serialized.
                Me.photoField = value
                Me.RaisePropertyChanged("photo")
            End Set
        End Property
        
        ''' <summary>
        ''' photoDate has its own flag and is not linked to photo. Either one can be sent without
        ''' the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=44)>  _
        Public Property photoDate() As Date
            Get
                Return Me.photoDateField
            End Get
            Set
                Me.photoDateField = value
                Me.RaisePropertyChanged("photoDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property photoDateSpecified() As Boolean
            Get
                Return Me.photoDateFieldSpecified
            End Get
            Set
                Me.photoDateFieldSpecified = value
                Me.RaisePropertyChanged("photoDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' postalCode is kept as text, so a code like 0123 keeps its leading zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=45)>  _
        Public Property postalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
                Me.RaisePropertyChanged("postalCode")
            End Set
        End Property
        
        ''' <summary>
        ''' realm is a flagged Integer at Order 46, treated the same as the other Integer members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=46)>  _
        Public Property realm() As Integer
            Get
                Return Me.realmField
            End Get
            Set
                Me.realmField = value
                Me.RaisePropertyChanged("realm")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property realmSpecified() As Boolean
            Get
                Return Me.realmFieldSpecified
            End Get
            Set
                Me.realmFieldSpecified = value
                Me.RaisePropertyChanged("realmSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' subParkingGroup follows the same Integer-plus-flag rule, sent only when
        ''' subParkingGroupSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=47)>  _
        Public Property subParkingGroup() As Integer
            Get
                Return Me.subParkingGroupField
            End Get
            Set
                Me.subParkingGroupField = value
                Me.RaisePropertyChanged("subParkingGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property subParkingGroupSpecified() As Boolean
            Get
                Return Me.subParkingGroupFieldSpecified
            End Get
            Set
                Me.subParkingGroupFieldSpecified = value
                Me.RaisePropertyChanged("subParkingGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' taActive, at Order 48, is a Boolean pair independent of acActive at Order 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=48)>  _
        Public Property taActive() As Boolean
            Get
                Return Me.taActiveField
            End Get
            Set
                Me.taActiveField = value
                Me.RaisePropertyChanged("taActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property taActiveSpecified() As Boolean
            Get
                Return Me.taActiveFieldSpecified
            End Get
            Set
                Me.taActiveFieldSpecified = value
                Me.RaisePropertyChanged("taActiveSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' taExceptionNetworkItemGroup and taNetworkItemGroup have separate flags. Setting one does
        ''' not send the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=49)>  _
        Public Property taExceptionNetworkItemGroup() As Integer
            Get
                Return Me.taExceptionNetworkItemGroupField
            End Get
            Set
                Me.taExceptionNetworkItemGroupField = value
                Me.RaisePropertyChanged("taExceptionNetworkItemGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property taExceptionNetworkItemGroupSpecified() As Boolean
            Get
                Return Me.taExceptionNetworkItemGroupFieldSpecified
            End Get
            Set
                Me.taExceptionNetworkItemGroupFieldSpecified = value
                Me.RaisePropertyChanged("taExceptionNetworkItemGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 50 places taNetworkItemGroup after taExceptionNetworkItemGroup, the reverse of
        ''' what the names might suggest.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=50)>  _
        Public Property taNetworkItemGroup() As Integer
            Get
                Return Me.taNetworkItemGroupField
            End Get
            Set
                Me.taNetworkItemGroupField = value
                Me.RaisePropertyChanged("taNetworkItemGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property taNetworkItemGroupSpecified() As Boolean
            Get
                Return Me.taNetworkItemGroupFieldSpecified
            End Get
            Set
                Me.taNetworkItemGroupFieldSpecified = value
                Me.RaisePropertyChanged("taNetworkItemGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' telephone is free text with no flag; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=51)>  _
        Public Property telephone() As String
            Get
                Return Me.telephoneField
            End Get
            Set
                Me.telephoneField = value
                Me.RaisePropertyChanged("telephone")
            End Set
        End Property
        
        ''' <summary>
        ''' timeZone is an Integer, so only a number can be stored. It has no link to the Kind or
        ''' offset of the Date members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=52)>  _
        Public Property timeZone() As Integer
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
                Me.RaisePropertyChanged("timeZone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeZoneSpecified() As Boolean
            Get
                Return Me.timeZoneFieldSpecified
            End Get
            Set
                Me.timeZoneFieldSpecified = value
                Me.RaisePropertyChanged("timeZoneSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' title is an Integer with its own flag, written as a decimal number when titleSpecified
        ''' is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=53)>  _
        Public Property title() As Integer
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property titleSpecified() As Boolean
            Get
                Return Me.titleFieldSpecified
            End Get
            Set
                Me.titleFieldSpecified = value
                Me.RaisePropertyChanged("titleSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 54 makes userName the last element. Any new member must take an Order above 54, or
        ''' existing numbers must be shifted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=54)>  _
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("userName")
            End Set
        End Property
        
        ''' <summary>
        ''' BrowsableAttribute(False) hides the event from designer property grids. VB also creates
        ''' a hidden PropertyChangedEvent backing field for the event, and RaisePropertyChanged
        ''' reads that field.
        ''' </summary>
        <System.ComponentModel.BrowsableAttribute(false)>  _
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this with a literal name that must match its property exactly.
        ''' Renaming a property without updating that string leaves bindings listening for a name
        ''' that is never raised.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means a handler removed on another thread
            ' between the check and the call cannot turn the call into a NullReferenceException.
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing, and the setter returns after storing
            ' the value.
            If (Not (propertyChangedHandler) Is Nothing) Then
                ' A new event-args object is built on each call, and handlers run synchronously on
                ' the setter's thread. An exception in a handler escapes from the setter after the
                ' field has already been updated.
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
