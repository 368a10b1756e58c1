' Stand-in for the door system's employee web service (contract namespace
' http://employee.webservice.syntegro.be/): SOAP 1.1 over HTTP on 127.0.0.1, any path. It keeps
' the employees (guests) with their badges and access profiles in memory, keyed by employeeCode.
' - getVersion: 6;
' - getEmployee(employeeKeyInfo): the stored employeeInfo, else an EmployeeServiceException fault;
' - createEmployee(employeeInfo): a new employee (a fault when the code is taken);
' - updateEmployee(employeeKeyInfo, employeeInfo): the elements sent replace the stored ones;
'   badges and access profiles are replaced when clearExisting... is true, else the new ones added.
' Usage: dotnet EmployeeService.dll [port=27030]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program
    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Ns As XNamespace = "http://employee.webservice.syntegro.be/"
    ReadOnly Employees As New Dictionary(Of String, XElement)
    ' The list elements and the flag that says whether the list sent replaces the stored one.
    ReadOnly Lists As New Dictionary(Of String, String) From {
        {"badgeItemInfos", "clearExistingBadgeItemInfos"}, {"accessProfileEmployeeItemInfos", "clearExistingAccessProfiles"}}

    Class ServiceFault
        Inherits Exception
        Public Code As Integer
        Public Sub New(code As Integer, message As String)
            MyBase.New(message)
            Me.Code = code
        End Sub
    End Class

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27030)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("employee service stand-in on 127.0.0.1:" & port)
        Do
            Dim ctx = listener.GetContext()
            Dim answer As XElement, status As Integer = 200
            Try
                Dim request As XDocument
                Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    request = XDocument.Parse(r.ReadToEnd())
                End Using
                Dim op As XElement = request.Root.Element(Soap + "Body").Elements().First()
                Console.WriteLine(Now.ToString("s") & " " & op.Name.LocalName)
                SyncLock Employees
                    answer = Handle(op)
                End SyncLock
            Catch ex As Exception
                status = 500
                Console.WriteLine(Now.ToString("s") & " fault: " & ex.Message)
                Dim code As Integer = If(TypeOf ex Is ServiceFault, CType(ex, ServiceFault).Code, 1)
                answer = New XElement(Soap + "Fault",
                    New XElement("faultcode", "soap:Server"),
                    New XElement("faultstring", ex.Message),
                    New XElement("detail", New XElement(Ns + "EmployeeServiceException",
                        New XElement("errorCode", code), New XElement("errorMessage", ex.Message), New XElement("message", ex.Message))))
            End Try
            Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                New XAttribute(XNamespace.Xmlns + "ns2", Ns.NamespaceName), New XElement(Soap + "Body", answer))
            Dim bytes = Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Function Handle(op As XElement) As XElement
        Select Case op.Name.LocalName
            Case "getVersion"
                Return New XElement(Ns + "getVersionResponse", New XElement("return", 6))
            Case "getEmployee"
                Return New XElement(Ns + "getEmployeeResponse", New XElement(Find(op)))
            Case "createEmployee"
                Dim info = op.Element("employeeInfo")
                Dim code = CStr(info.Element("employeeCode"))
                If String.IsNullOrEmpty(code) Then Throw New ServiceFault(2, "employeeCode is required")
                If Employees.ContainsKey(code) Then Throw New ServiceFault(3, "Employee " & code & " already exists")
                Employees(code) = Merge(New XElement("employeeInfo"), info)
                Return New XElement(Ns + "createEmployeeResponse")
            Case "updateEmployee"
                Dim stored = Find(op)
                Dim code = CStr(stored.Element("employeeCode"))
                Employees(code) = Merge(stored, op.Element("employeeInfo"))
                Employees(code).SetElementValue("employeeCode", code)
                Return New XElement(Ns + "updateEmployeeResponse")
        End Select
        Throw New ServiceFault(9, "Unknown operation " & op.Name.LocalName)
    End Function

    ' The employee named by the request's employeeKeyInfo (keyType 0: employeeCode).
    Function Find(op As XElement) As XElement
        Dim code = CStr(op.Element("employeeKeyInfo")?.Element("employeeCode"))
        Dim found As XElement = Nothing
        If code Is Nothing OrElse Not Employees.TryGetValue(code, found) Then
            Throw New ServiceFault(1, "Employee " & code & " not found")
        End If
        Return found
    End Function

    ' A new record: the stored elements overwritten by those sent, lists replaced or added to,
    ' the clearExisting... flags not kept; elements in the contract's (alphabetical) order.
    Function Merge(stored As XElement, sent As XElement) As XElement
        Dim result As New Dictionary(Of String, List(Of XElement))
        For Each e In stored.Elements()
            If Not result.ContainsKey(e.Name.LocalName) Then result(e.Name.LocalName) = New List(Of XElement)
            result(e.Name.LocalName).Add(New XElement(e))
        Next
        For Each group In sent.Elements().GroupBy(Function(e) e.Name.LocalName)
            Dim name = group.Key
            If name.StartsWith("clearExisting") Then Continue For
            Dim items = group.Select(Function(e) New XElement(e)).ToList()
            If Lists.ContainsKey(name) AndAlso result.ContainsKey(name) AndAlso CStr(sent.Element(Lists(name))) <> "true" Then
                result(name).AddRange(items.Where(Function(i) Not result(name).Any(Function(o) XNode.DeepEquals(o, i))))
            Else
                result(name) = items
            End If
        Next
        ' Lists cleared but not sent again are emptied.
        For Each name In Lists.Keys
            If CStr(sent.Element(Lists(name))) = "true" AndAlso sent.Element(name) Is Nothing Then result.Remove(name)
        Next
        Return New XElement("employeeInfo", result.OrderBy(Function(kv) kv.Key, StringComparer.Ordinal).SelectMany(Function(kv) kv.Value))
    End Function
End Module
