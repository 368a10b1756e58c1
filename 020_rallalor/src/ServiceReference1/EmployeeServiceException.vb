' Holds one error reported by the employee web service: an integer code and two text fields, read
' and written as XML elements. Each property setter stores the new value and then raises
' PropertyChanged with that property's name. Bound listeners therefore see every assignment,
' including ones that leave the value unchanged.
Option Strict On
Option Explicit On


Namespace ServiceReference1

    ''' <summary>
    ''' XmlType places the type in the service's XML namespace, so element names must match the
    ''' service contract exactly as spelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://employee.webservice.syntegro.be/")>  _
    Public Class EmployeeServiceException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private errorCodeField As Integer

        Private errorMessageField As String

        Private messageField As String

        ''' <summary>
        ''' Order 0, 1 and 2 fix the element sequence as errorCode, errorMessage, message, and
        ''' XmlSerializer expects that order when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property errorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                ' The field is assigned before the event fires, so handlers that read errorCode
                ' get the new value.
                Me.RaisePropertyChanged("errorCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property errorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
                Me.RaisePropertyChanged("errorMessage")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Raising an event with no subscribers does nothing in Visual Basic, so the setters work
        ''' before any handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
