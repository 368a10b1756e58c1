' Stand-in for the CAT card system's server (cards, keys and swimming codes with credits, card
' readers and card printers): a TCP server on 127.0.0.1. Each request is one line
' <MESSAGE><insert|select|update|print>...</MESSAGE>; each answer one line <RESULT>...</RESULT>.
' - insert <card>fields, <credits></card>: a new card (its id is also its cardnr, plus a barcode);
' - select: the card named by <condition><id>, else the card lying on the reader <printername>;
' - update: the same card; fields are set, a credit amount "+n"/"-n" is added, "n" replaces;
' - print: the card is printed on <printername> (its lines are appended to the print log) and then
'   lies on that reader; place: lays a card on a reader (what a person does at the desk).
' Credits: 1 = amount in cents, 2 = turn points, 3 = time points. Errors come back as <error>,
' except a select by a key the server does not know: that gets no answer, which the callers' WRITE
' (009's daily run, 021's frmCATkeys) turns into an empty reply after its wait.
' Usage: dotnet CatServer.dll [port=27010] [print log=/var/lib/catserver/prints.log]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml.Linq

Module Program
    Class Card
        Public Id As Long
        Public Fields As New List(Of KeyValuePair(Of String, String))
        Public Credits As New SortedDictionary(Of Integer, Long) From {{1, 0}, {2, 0}, {3, 0}}
    End Class

    ReadOnly Cards As New Dictionary(Of Long, Card)
    ReadOnly Readers As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)
    Dim NextId As Long = 1001
    Dim PrintLog As String = "/var/lib/catserver/prints.log"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27010)
        If args.Length > 1 Then PrintLog = args(1)
        Directory.CreateDirectory(Path.GetDirectoryName(PrintLog))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("CAT stand-in on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Sub Serve(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                If line.Trim().Length > 0 Then
                    Dim reply As String
                    SyncLock Cards
                        reply = Answer(line.Trim())
                    End SyncLock
                    Console.WriteLine("< " & line.Trim() & vbLf & "> " & reply)
                    If reply IsNot Nothing Then
                        Dim bytes = Text.Encoding.ASCII.GetBytes(String.Concat(reply.Select(Function(ch) If(AscW(ch) > 127, "&#" & AscW(ch) & ";", CStr(ch)))) & vbCrLf)
                        stream.Write(bytes, 0, bytes.Length)
                    End If
                End If
                line = reader.ReadLine()
            End While
        End Using
    End Sub

    Function Answer(message As String) As String
        Dim request As XElement
        Try
            request = XElement.Parse(message).Elements().First()
        Catch ex As Exception
            Return "<RESULT><error>bad message: " & Esc(ex.Message) & "</error></RESULT>"
        End Try
        Dim printer As String = If(request.Element("variable")?.Element("printername")?.Value, "")
        Dim conditionId As String = request.Element("condition")?.Element("id")?.Value
        Dim cardElement = request.Element("card")
        Dim card As Card = Nothing
        Select Case request.Name.LocalName.ToLowerInvariant()
            Case "insert"
                card = New Card With {.Id = NextId}
                NextId += 1
                card.Fields.Add(New KeyValuePair(Of String, String)("barcode", (900000000000 + card.Id).ToString()))
                Cards(card.Id) = card
                Apply(card, cardElement)
                Readers(printer) = card.Id
            Case "select", "update", "print", "place"
                Dim id As Long
                Dim isSelect = request.Name.LocalName.ToLowerInvariant() = "select"
                If conditionId IsNot Nothing Then
                    If Not Long.TryParse(conditionId, id) AndAlso Not isSelect Then Return "<RESULT><error>card id " & Esc(conditionId) & " is not a number</error></RESULT>"
                ElseIf Not Readers.TryGetValue(printer, id) Then
                    Return "<RESULT><error>no card on reader " & Esc(printer) & "</error></RESULT>"
                End If
                If Not Cards.TryGetValue(id, card) Then Return If(isSelect AndAlso conditionId IsNot Nothing, Nothing, "<RESULT><error>card " & id & " does not exist</error></RESULT>")
                Select Case request.Name.LocalName.ToLowerInvariant()
                    Case "update"
                        ' A debit ("-n") larger than the credit it comes off is refused, as the card system does.
                        Dim lacking = cardElement?.Element("credits")?.Elements("credit").FirstOrDefault(Function(c) c.Element("amount").Value.Trim().StartsWith("-") AndAlso card.Credits(CInt(c.Element("id").Value)) + Long.Parse(c.Element("amount").Value.Trim()) < 0)
                        If lacking IsNot Nothing Then Return "<RESULT><error>credit " & lacking.Element("id").Value & " insufficient on card " & card.Id & "</error></RESULT>"
                        Apply(card, cardElement)
                    Case "print"
                        Dim lines = If(request.Element("variable")?.Elements().Where(Function(e) e.Name.LocalName.StartsWith("line")).Select(Function(e) e.Element("text")?.Value), Enumerable.Empty(Of String)())
                        File.AppendAllText(PrintLog, Now.ToString("s") & " printer " & printer & " card " & card.Id & " amount " & card.Credits(1) & " points " & card.Credits(2) & "/" & card.Credits(3) & vbLf & String.Join(vbLf, lines.Select(Function(l) "  " & l)) & vbLf)
                        Readers(printer) = card.Id
                    Case "place"
                        Readers(printer) = card.Id
                End Select
            Case Else
                Return "<RESULT><error>unknown request " & Esc(request.Name.LocalName) & "</error></RESULT>"
        End Select
        Return "<RESULT>" & Describe(card).ToString(SaveOptions.DisableFormatting) & "</RESULT>"
    End Function

    ' Fields and credits of a <card> element onto the card: "+n"/"-n" adds, "n" replaces.
    Sub Apply(card As Card, element As XElement)
        If element Is Nothing Then Return
        For Each e In element.Elements()
            If e.Name.LocalName = "credits" Then
                For Each c In e.Elements("credit")
                    Dim id = CInt(c.Element("id").Value)
                    Dim amount = c.Element("amount").Value.Trim()
                    Dim value = Long.Parse(amount.TrimStart("+"c))
                    If amount.StartsWith("+") OrElse amount.StartsWith("-") Then value += If(card.Credits.ContainsKey(id), card.Credits(id), 0)
                    card.Credits(id) = value
                Next
            ElseIf e.Name.LocalName <> "id" AndAlso e.Name.LocalName <> "cardnr" AndAlso e.Name.LocalName <> "barcode" Then
                card.Fields.RemoveAll(Function(f) f.Key = e.Name.LocalName)
                card.Fields.Add(New KeyValuePair(Of String, String)(e.Name.LocalName, e.Value))
            End If
        Next
    End Sub

    ' The id comes first and credit 1 first among the credits, as the clients read the first <id> and <amount>.
    Function Describe(card As Card) As XElement
        Dim x As New XElement("card", New XElement("id", card.Id), New XElement("cardnr", card.Id))
        For Each f In card.Fields
            x.Add(New XElement(f.Key, f.Value))
        Next
        x.Add(New XElement("credits", card.Credits.Select(Function(c) New XElement("credit", New XElement("id", c.Key), New XElement("amount", c.Value)))))
        Return x
    End Function

    Function Esc(text As String) As String
        Return Global.System.Security.SecurityElement.Escape(text)
    End Function
End Module
