' Declares the SOAP contract that the client proxy is built on: four operations on employee
' records plus a version query, each sending one wrapped request message and receiving one wrapped
' response message. The proxy class gets its channel from this interface, so every attribute here
' shapes the XML on the wire. Every operation uses XmlSerializer instead of the default data
' contract serializer, which lets the message classes control element order, qualification and
' optional values.
Option Strict On
Option Explicit On

Namespace ServiceReference1
    
    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint entry in the application
    ''' configuration must carry for the proxy's configuration-based constructors to find it.
    ''' Renaming the interface without keeping this string breaks that lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://employee.webservice.syntegro.be/", ConfigurationName:="ServiceReference1.EmployeeServiceEndpoint")>  _
    Public Interface EmployeeServiceEndpoint
        
        ''' <summary>
        ''' An empty Action with ReplyAction * sends requests with an empty SOAP action and accepts
        ''' a reply with any action. The FaultContract lets a service fault carrying
        ''' EmployeeServiceException detail reach the caller as a typed FaultException(Of
        ''' EmployeeServiceException). SupportFaults makes XmlSerializer handle that detail too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(rallalor.ServiceReference1.EmployeeServiceException), Action:="", Name:="EmployeeServiceException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(rallalor.ServiceReference1.baseBadgeItemInfo))>  _
        Function getEmployee(ByVal request As rallalor.ServiceReference1.getEmployeeRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="employeeInfo")> rallalor.ServiceReference1.getEmployeeResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(rallalor.ServiceReference1.EmployeeServiceException), Action:="", Name:="EmployeeServiceException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(rallalor.ServiceReference1.baseBadgeItemInfo))>  _
        Function createEmployee(ByVal request As rallalor.ServiceReference1.createEmployeeRequest) As rallalor.ServiceReference1.createEmployeeResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(rallalor.ServiceReference1.EmployeeServiceException), Action:="", Name:="EmployeeServiceException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(rallalor.ServiceReference1.baseBadgeItemInfo))>  _
        Function updateEmployee(ByVal request As rallalor.ServiceReference1.updateEmployeeRequest) As rallalor.ServiceReference1.updateEmployeeResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(rallalor.ServiceReference1.EmployeeServiceException), Action:="", Name:="EmployeeServiceException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(rallalor.ServiceReference1.baseBadgeItemInfo))>  _
        Function deleteEmployee(ByVal request As rallalor.ServiceReference1.deleteEmployeeRequest) As rallalor.ServiceReference1.deleteEmployeeResponse
        
        ''' <summary>
        ''' Unlike the four employee operations, getVersion declares no fault contract, so a service
        ''' fault here arrives as a plain FaultException without typed detail.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(rallalor.ServiceReference1.baseBadgeItemInfo))>  _
        Function getVersion(ByVal request As rallalor.ServiceReference1.getVersionRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> rallalor.ServiceReference1.getVersionResponse
    End Interface
End Namespace
