' Holds the message side of the employee SOAP client: a key type that identifies one employee, one
' wrapper class per request and per reply, and the proxy that callers use. A call enters through a
' plain method on EmployeeServiceEndpointClient. That method packs its arguments into the matching
' request object, sends it through the interface implementation to the channel, and unpacks the
' reply's single body member if there is one. The message classes carry no behaviour; their
' attributes fix element names, order and namespaces. The proxy keeps no state of its own beyond
' the channel it inherits.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Identifies an employee for get, update and delete. XmlSerializer writes its members as
    ''' unqualified child elements in the Order given, so moving properties around in source does
    ''' not change the XML, but changing the Order values does. Every setter raises PropertyChanged
    ''' even when the new value equals the old one, so a bound view refreshes on each assignment.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class employeeKeyInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private contractCodeField As String
        
        Private employeeCodeField As String
        
        Private employeeIdField As Integer
        
        Private freeFieldField As Integer
        
        ''' <summary>
        ''' Paired with freeField under XmlSerializer's Specified convention: freeField is written
        ''' only when this flag is True, and the flag is set True on reading when the element is
        ''' present. Assigning freeField alone leaves the flag False, so that value is left out of
        ''' the request.
        ''' </summary>
        Private freeFieldFieldSpecified As Boolean
        
        Private freeFieldValueField As String
        
        Private keyTypeField As Integer
        
        Private realmField As Integer
        
        ''' <summary>
        ''' Controls whether realm is written, under the same Specified convention as
        ''' freeFieldFieldSpecified. employeeId and keyType have no such flag, so they are always
        ''' sent, as 0 when never assigned.
        ''' </summary>
        Private realmFieldSpecified As Boolean
        
        Private userNameField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property contractCode() As String
            Get
                Return Me.contractCodeField
            End Get
            Set
                Me.contractCodeField = value
                Me.RaisePropertyChanged("contractCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property employeeCode() As String
            Get
                Return Me.employeeCodeField
            End Get
            Set
                Me.employeeCodeField = value
                Me.RaisePropertyChanged("employeeCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property employeeId() As Integer
            Get
                Return Me.employeeIdField
            End Get
            Set
                Me.employeeIdField = value
                Me.RaisePropertyChanged("employeeId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property freeField() As Integer
            Get
                Return Me.freeFieldField
            End Get
            Set
                Me.freeFieldField = value
                Me.RaisePropertyChanged("freeField")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer consults it to decide
        ''' whether freeField is written, and sets it when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property freeFieldSpecified() As Boolean
            Get
                Return Me.freeFieldFieldSpecified
            End Get
            Set
                Me.freeFieldFieldSpecified = value
                Me.RaisePropertyChanged("freeFieldSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property freeFieldValue() As String
            Get
                Return Me.freeFieldValueField
            End Get
            Set
                Me.freeFieldValueField = value
                Me.RaisePropertyChanged("freeFieldValue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property keyType() As Integer
            Get
                Return Me.keyTypeField
            End Get
            Set
                Me.keyTypeField = value
                Me.RaisePropertyChanged("keyType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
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
        ''' Has no subscribers by default, and RaiseEvent then does nothing, so outside data binding
        ''' the setters only store values.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that a derived class can announce changes to its own extra properties
        ''' through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped message contract: the body becomes one getEmployee element in the service namespace,
    ''' with the key as its only child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getEmployee", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class getEmployeeRequest
        
        ''' <summary>
        ''' Unqualified form writes the employeeKeyInfo child without a namespace, while the wrapper
        ''' element around it is namespaced.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeKeyInfo As employeeKeyInfo
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal employeeKeyInfo As employeeKeyInfo)
            MyBase.New
            Me.employeeKeyInfo = employeeKeyInfo
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper. Its employeeInfo member is what the proxy's getEmployee hands back, and
    ''' it stays Nothing when the reply has no such element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getEmployeeResponse", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class getEmployeeResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeInfo As employeeInfo
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal employeeInfo As employeeInfo)
            MyBase.New
            Me.employeeInfo = employeeInfo
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createEmployee", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class createEmployeeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeInfo As employeeInfo
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal employeeInfo As employeeInfo)
            MyBase.New
            Me.employeeInfo = employeeInfo
        End Sub
    End Class
    
    ''' <summary>
    ''' Has no body members, so the reply is an empty wrapper element. The proxy discards it, so
    ''' createEmployee reports success only by returning without an exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createEmployeeResponse", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class createEmployeeResponse

        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="updateEmployee", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class updateEmployeeRequest
        
        ''' <summary>
        ''' Order 0 and 1 place the key before the new employee data inside the wrapper; swapping
        ''' them changes the element order in the XML.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeKeyInfo As employeeKeyInfo
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=1)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeInfo As employeeInfo
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal employeeKeyInfo As employeeKeyInfo, ByVal employeeInfo As employeeInfo)
            MyBase.New
            Me.employeeKeyInfo = employeeKeyInfo
            Me.employeeInfo = employeeInfo
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="updateEmployeeResponse", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class updateEmployeeResponse

        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the other request classes with body members, this one has no constructor that takes
    ''' the key. Callers set employeeKeyInfo after construction, as deleteEmployee does.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteEmployee", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class deleteEmployeeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public employeeKeyInfo As employeeKeyInfo
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteEmployeeResponse", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class deleteEmployeeResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' getVersion takes no arguments, so its request is just an empty getVersion wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersion", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class getVersionRequest
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersionResponse", WrapperNamespace:="http://employee.webservice.syntegro.be/", IsWrapped:=true)>  _
    Public Class getVersionResponse
        
        ''' <summary>
        ''' The brackets escape the Visual Basic keyword Return. The field maps to an element named
        ''' return, which matches the MessageParameter name on the interface. It stays 0 if the
        ''' reply omits the element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://employee.webservice.syntegro.be/", Order:=0)>  _
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As Integer)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy built on ClientBase, which owns the channel, its lifetime, and Close and Abort. Each
    ''' operation appears twice: an interface implementation that takes the wrapper message and
    ''' forwards it to the channel, and a public method that builds the wrapper from ordinary
    ''' arguments. An instance serves several calls until it is closed; if a communication error
    ''' faults the channel, it must be aborted and replaced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class EmployeeServiceEndpointClient
        Inherits System.ServiceModel.ClientBase(Of rallalor.ServiceReference1.EmployeeServiceEndpoint)
        Implements rallalor.ServiceReference1.EmployeeServiceEndpoint
        
        ''' <summary>
        ''' Reads the single endpoint for this contract from configuration. ClientBase throws
        ''' InvalidOperationException if none, or more than one, is configured.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint entry from configuration when several exist for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named configuration entry, but sends to
        ''' remoteAddress instead of the configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: both the binding and the address are supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The getEmployee method below reaches this through the interface. If Open was not called,
        ''' the first call through MyBase.Channel opens the connection. Service faults surface here
        ''' as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceReference1_EmployeeServiceEndpoint_getEmployee(ByVal request As getEmployeeRequest) As getEmployeeResponse Implements EmployeeServiceEndpoint.getEmployee
            Return MyBase.Channel.getEmployee(request)
        End Function
        
        Public Function getEmployee(ByVal employeeKeyInfo As employeeKeyInfo) As employeeInfo
            Dim inValue As getEmployeeRequest = New getEmployeeRequest
            inValue.employeeKeyInfo = employeeKeyInfo
            ' The cast routes the call through the interface mapping to the Implements function
            ' above, instead of to this overload.
            Dim retVal As getEmployeeResponse = CType(Me,EmployeeServiceEndpoint).getEmployee(inValue)
            ' Returns Nothing when the reply has no employeeInfo element, so callers must handle
            ' that case.
            Return retVal.employeeInfo
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceReference1_EmployeeServiceEndpoint_createEmployee(ByVal request As createEmployeeRequest) As createEmployeeResponse Implements EmployeeServiceEndpoint.createEmployee
            Return MyBase.Channel.createEmployee(request)
        End Function
        
        Public Sub createEmployee(ByVal employeeInfo As employeeInfo)
            Dim inValue As createEmployeeRequest = New createEmployeeRequest
            inValue.employeeInfo = employeeInfo
            ' The reply is empty, so completing without an exception is the only sign that the
            ' service accepted the employee.
            Dim retVal As createEmployeeResponse = CType(Me,EmployeeServiceEndpoint).createEmployee(inValue)
        End Sub
        
        ''' <summary>
        ''' Shares its name with the public updateEmployee overload. Parameter types tell the two
        ''' apart, and the Implements clause ties this one to the contract.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function updateEmployee(ByVal request As updateEmployeeRequest) As updateEmployeeResponse Implements EmployeeServiceEndpoint.updateEmployee
            Return MyBase.Channel.updateEmployee(request)
        End Function
        
        ''' <summary>
        ''' Packs both arguments into one request, key first, matching the body member order that
        ''' the request class fixes.
        ''' </summary>
        Public Sub updateEmployee(ByVal employeeKeyInfo As employeeKeyInfo, ByVal employeeInfo As employeeInfo)
            Dim inValue As updateEmployeeRequest = New updateEmployeeRequest
            inValue.employeeKeyInfo = employeeKeyInfo
            inValue.employeeInfo = employeeInfo
            Dim retVal As updateEmployeeResponse = CType(Me,EmployeeServiceEndpoint).updateEmployee(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceReference1_EmployeeServiceEndpoint_deleteEmployee(ByVal request As deleteEmployeeRequest) As deleteEmployeeResponse Implements EmployeeServiceEndpoint.deleteEmployee
            Return MyBase.Channel.deleteEmployee(request)
        End Function
        
        ''' <summary>
        ''' Sets the key after construction because deleteEmployeeRequest has no key constructor. As
        ''' with create and update, the empty reply only signals completion.
        ''' </summary>
        Public Sub deleteEmployee(ByVal employeeKeyInfo As employeeKeyInfo)
            Dim inValue As deleteEmployeeRequest = New deleteEmployeeRequest
            inValue.employeeKeyInfo = employeeKeyInfo
            Dim retVal As deleteEmployeeResponse = CType(Me,EmployeeServiceEndpoint).deleteEmployee(inValue)
        End Sub
        
        ''' <summary>
        ''' Overloads the parameterless getVersion by signature, in the same way as updateEmployee.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function getVersion(ByVal request As getVersionRequest) As getVersionResponse Implements EmployeeServiceEndpoint.getVersion
            Return MyBase.Channel.getVersion(request)
        End Function
        
        ''' <summary>
        ''' Sends an empty request and unwraps the integer from the reply. A service fault arrives
        ''' as an untyped FaultException, because the contract declares no fault for this operation.
        ''' </summary>
        Public Function getVersion() As Integer
            Dim inValue As getVersionRequest = New getVersionRequest
            Dim retVal As getVersionResponse = CType(Me,EmployeeServiceEndpoint).getVersion(inValue)
            Return retVal.[return]
        End Function
    End Class
    
End Namespace
