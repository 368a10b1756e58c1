' Defines the serializable data classes that carry employee-related records to and from a
' SOAP-style XML service, each bound to one XML namespace through XmlTypeAttribute. XmlSerializer
' reads and writes each class as an XML element whose children follow the Order values on the
' properties. Every optional value-type member is paired with a Boolean ...Specified property, and
' the serializer uses that flag to decide whether the element is written or was present. Each
' property setter stores the value and then raises PropertyChanged, so bound UI or other listeners
' see every assignment. badgeItemInfo extends baseBadgeItemInfo, and the base declares it with
' XmlInclude so the serializer accepts the subclass wherever the base type is expected.
Namespace ServiceReference1

    ''' <summary>
    ''' Holds one free-field entry: an integer key, a string value and an optional start and stop
    ''' date. Only freeField and freeFieldValue are always written; the two dates depend on their
    ''' Specified flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class freeFieldItemInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing store for freeField; the public property wraps it so that every write also
        ''' raises PropertyChanged.
        ''' </summary>
        Private freeFieldField As Integer

        Private freeFieldValueField As String

        Private startDateField As Date

        ''' <summary>
        ''' Tracks whether startDate is present. A Date cannot be Nothing, so without this flag the
        ''' serializer could not tell an absent element from Date.MinValue.
        ''' </summary>
        Private startDateFieldSpecified As Boolean

        Private stopDateField As Date

        Private stopDateFieldSpecified As Boolean

        ''' <summary>
        ''' Order fixes the element position inside the parent element. XmlSerializer expects Order
        ''' on every serialized member of the type once it is used on any, so a new property needs
        ''' its own Order. Unqualified form writes the child element without a namespace prefix.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property freeField() As Integer
            Get
                Return Me.freeFieldField
            End Get
            Set
                ' The field is assigned before the event is raised, so handlers that read the
                ' property see the new value. The event fires even when the new value equals the
                ' old one.
                Me.freeFieldField = value
                Me.RaisePropertyChanged("freeField")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property freeFieldValue() As String
            Get
                Return Me.freeFieldValueField
            End Get
            Set
                Me.freeFieldValueField = value
                Me.RaisePropertyChanged("freeFieldValue")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property startDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                ' Assigning startDate does not set startDateSpecified. A caller must set both, or
                ' the date is left out of the outgoing XML.
                Me.startDateField = value
                Me.RaisePropertyChanged("startDate")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML. XmlSerializer still links it to startDate by
        ''' the name pattern startDate + Specified. It writes startDate only when the flag is True.
        ''' It sets the flag to True when it reads a startDate element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startDateSpecified() As Boolean
            Get
                Return Me.startDateFieldSpecified
            End Get
            Set
                Me.startDateFieldSpecified = value
                Me.RaisePropertyChanged("startDateSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property stopDate() As Date
            Get
                Return Me.stopDateField
            End Get
            Set
                Me.stopDateField = value
                Me.RaisePropertyChanged("stopDate")
            End Set
        End Property

        ''' <summary>
        ''' Works like startDateSpecified. If a received message has no stopDate element, stopDate
        ''' stays at the default Date and this flag stays False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property stopDateSpecified() As Boolean
            Get
                Return Me.stopDateFieldSpecified
            End Get
            Set
                Me.stopDateFieldSpecified = value
                Me.RaisePropertyChanged("stopDateSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Raised by every property setter through RaisePropertyChanged. When no handler is
        ''' attached, RaiseEvent does nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so derived types such as badgeItemInfo can raise the event too. The string
        ''' passed must match the property name exactly, or listeners bound by name will not react.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a user role with its role category. Neither integer has a Specified flag, so both are
    ''' always written, and they are written as 0 if never assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class employeeUserRoleItemInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private userRoleField As Integer

        Private userRoleCategoryField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property userRole() As Integer
            Get
                Return Me.userRoleField
            End Get
            Set
                Me.userRoleField = value
                Me.RaisePropertyChanged("userRole")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property userRoleCategory() As Integer
            Get
                Return Me.userRoleCategoryField
            End Get
            Set
                Me.userRoleCategoryField = value
                Me.RaisePropertyChanged("userRoleCategory")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Base badge record. XmlInclude registers badgeItemInfo with the serializer, so a
    ''' badgeItemInfo can be written where this type is declared. It is then marked with an xsi:type
    ''' attribute and read back as the subclass.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(badgeItemInfo))>  _
    Public Class baseBadgeItemInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' badgeNumber has no Specified flag, so it is always serialized. An unset badge is sent as
        ''' badge number 0.
        ''' </summary>
        Private badgeNumberField As Long

        Private badgeTypeField As Integer

        ''' <summary>
        ''' Controls whether badgeType is written. With badgeType = 5 and this flag False, no
        ''' badgeType element appears in the output.
        ''' </summary>
        Private badgeTypeFieldSpecified As Boolean

        Private customerIdField As Long

        Private customerIdFieldSpecified As Boolean

        ''' <summary>
        ''' isValid is a required element with no Specified flag. A new instance therefore sends
        ''' False until it is set.
        ''' </summary>
        Private isValidField As Boolean

        Private pinCodeField As Integer

        ''' <summary>
        ''' Like the other flags: setting pinCode to 1234 without setting this flag to True sends no
        ''' pinCode element. On reading, a missing pinCode leaves both pinCode and this flag at
        ''' their defaults, 0 and False.
        ''' </summary>
        Private pinCodeFieldSpecified As Boolean

        Private startTimestampField As Date

        ''' <summary>
        ''' The start and stop timestamps each have their own flag. Either, both or neither can
        ''' appear in the XML, regardless of the other.
        ''' </summary>
        Private startTimestampFieldSpecified As Boolean

        Private stopTimestampField As Date

        Private stopTimestampFieldSpecified As Boolean

        ''' <summary>
        ''' Holds the version element. It is written only when versionSpecified is True.
        ''' </summary>
        Private versionField As Integer

        Private versionFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property badgeNumber() As Long
            Get
                Return Me.badgeNumberField
            End Get
            Set
                Me.badgeNumberField = value
                Me.RaisePropertyChanged("badgeNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property badgeType() As Integer
            Get
                Return Me.badgeTypeField
            End Get
            Set
                Me.badgeTypeField = value
                Me.RaisePropertyChanged("badgeType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property badgeTypeSpecified() As Boolean
            Get
                Return Me.badgeTypeFieldSpecified
            End Get
            Set
                Me.badgeTypeFieldSpecified = value
                Me.RaisePropertyChanged("badgeTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property customerId() As Long
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
                Me.RaisePropertyChanged("customerId")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property customerIdSpecified() As Boolean
            Get
                Return Me.customerIdFieldSpecified
            End Get
            Set
                Me.customerIdFieldSpecified = value
                Me.RaisePropertyChanged("customerIdSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 3 places isValid after customerId and before pinCode. Changing an Order value
        ''' changes the element sequence the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property isValid() As Boolean
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
                Me.RaisePropertyChanged("isValid")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property pinCode() As Integer
            Get
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property pinCodeSpecified() As Boolean
            Get
                Return Me.pinCodeFieldSpecified
            End Get
            Set
                Me.pinCodeFieldSpecified = value
                Me.RaisePropertyChanged("pinCodeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' startTimestamp is Order 5. Its flag, startTimestampSpecified, has no Order because it is
        ''' ignored by the serializer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property startTimestamp() As Date
            Get
                Return Me.startTimestampField
            End Get
            Set
                Me.startTimestampField = value
                Me.RaisePropertyChanged("startTimestamp")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startTimestampSpecified() As Boolean
            Get
                Return Me.startTimestampFieldSpecified
            End Get
            Set
                Me.startTimestampFieldSpecified = value
                Me.RaisePropertyChanged("startTimestampSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property stopTimestamp() As Date
            Get
                Return Me.stopTimestampField
            End Get
            Set
                Me.stopTimestampField = value
                Me.RaisePropertyChanged("stopTimestamp")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property stopTimestampSpecified() As Boolean
            Get
                Return Me.stopTimestampFieldSpecified
            End Get
            Set
                Me.stopTimestampFieldSpecified = value
                Me.RaisePropertyChanged("stopTimestampSpecified")
            End Set
        End Property

        ''' <summary>
        ''' version is the last element of the base type, at Order 7. Any elements a subclass adds
        ''' would follow the base elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("version")
            End Set
        End Property

        ''' <summary>
        ''' Setting version = 3 while leaving this False still omits the element. A version read
        ''' from a message sets this flag to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property versionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
                Me.RaisePropertyChanged("versionSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Adds no members; all properties, the event and RaisePropertyChanged come from
    ''' baseBadgeItemInfo. The separate class gives the subclass its own XML type name for xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class badgeItemInfo
        Inherits baseBadgeItemInfo

    End Class

    ''' <summary>
    ''' Carries a single access profile number. It has no Specified flag, so it is always written,
    ''' and it is written as 0 when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class accessProfileEmployeeItemInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private accessProfileField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property accessProfile() As Integer
            Get
                Return Me.accessProfileField
            End Get
            Set
                ' As in the other classes, each assignment raises
                ' PropertyChanged("accessProfile"), including one made by the serializer while it
                ' reads a message.
                Me.accessProfileField = value
                Me.RaisePropertyChanged("accessProfile")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
