' Stand-in for the CompuBonus loyalty-card XML gateway (XmlGate.asp): an HTTP server on 127.0.0.1
' that keeps customers, their cards and points and a transaction log in memory. Each request is a
' GET ?usr=..&pwd=..&action=..&a=..&b=.. ; each answer one <XmlGate> element whose child tags the
' client picks out by name. Actions:
' - GetCardInfo / CardLookup a=card number: the card (C_*) and its customer (K_*), or ErrMsg
'   "Card not found!";
' - CreateNewCard a=card number, b=customer id or "new", c=portal: O_CardId, O_CustId, O_Portal;
' - EditCustomerInfo a=card id, b=customer id, c..k=first name, last name, address, zip code,
'   city, country, e-mail, phone, fax: I_CustomerId;
' - AddPointsMulti / RedeemPointsMulti a=card id, b=lines "type¤description¤amount" (¤-joined):
'   the customer's balance moves and each line is logged; Msg holds the refusal (blocked card,
'   not enough points) and is absent on success;
' - LogLookup a=customer id: one <L_id> element a transaction (L_Dato as an OLE date);
' - BlockCard / UnBlockCard a=card id, b=reason: status 3 (blocked) or 1; Msg "b.l.o.c.k.e.d" or
'   "u.n.b.l.o.c.k.e.d".
' A wrong usr/pwd gets ErrMsg "Access denied".
' Usage: dotnet CompuBonus.dll [port=27020] [user=velsarix] [password=velsarix]
Imports System.Net
Imports System.Security
Imports System.Text

Module Program
    Class Customer
        Public Id As Long
        Public Info As New Dictionary(Of String, String)
        Public Balance As Decimal
    End Class

    Class Card
        Public Id As Long
        Public Number As String
        Public Owner As Customer
        Public Status As Integer = 1
        Public Portal As String = ""
    End Class

    Class LogLine
        Public Id As Long
        Public Owner As Customer
        Public Xml As String
    End Class

    ReadOnly InfoTags As String() = {"K_Firstname", "K_Lastname", "K_Adress", "K_Zipcode", "K_City", "K_country", "K_Email", "K_Phone", "K_Fax"}
    ReadOnly Customers As New Dictionary(Of Long, Customer)
    ReadOnly Cards As New List(Of Card)
    ReadOnly Log As New List(Of LogLine)
    ReadOnly Gate As New Object
    Dim NextId As Long = 1001
    Dim User As String = "velsarix"
    Dim Password As String = "velsarix"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27020)
        If args.Length > 1 Then User = args(1)
        If args.Length > 2 Then Password = args(2)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("CompuBonus stand-in on 127.0.0.1:" & port)
        Do
            Dim ctx = listener.GetContext()
            Dim answer As String
            SyncLock Gate
                answer = "<XmlGate>" & Handle(Query(ctx.Request.Url.Query)) & "</XmlGate>"
            End SyncLock
            Dim bytes = Encoding.UTF8.GetBytes(answer)
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Function Query(q As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each part In q.TrimStart("?"c).Split("&"c)
            Dim i = part.IndexOf("="c)
            If i > 0 Then d(Uri.UnescapeDataString(part.Substring(0, i))) = Uri.UnescapeDataString(part.Substring(i + 1).Replace("+", " "))
        Next
        Return d
    End Function

    Function Tag(name As String, value As Object) As String
        Return "<" & name & ">" & SecurityElement.Escape(CStr(value)) & "</" & name & ">"
    End Function

    Function Money(v As Decimal) As String
        Return v.ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Function Arg(q As Dictionary(Of String, String), name As String) As String
        Dim v As String = Nothing
        Return If(q.TryGetValue(name, v), v, "")
    End Function

    Function CardByNumber(n As String) As Card
        Return Cards.FirstOrDefault(Function(c) String.Equals(c.Number, n.Trim(), StringComparison.OrdinalIgnoreCase))
    End Function

    Function CardById(id As String) As Card
        Return Cards.FirstOrDefault(Function(c) c.Id.ToString() = id.Trim())
    End Function

    Function CardInfo(c As Card) As String
        Dim s = Tag("C_id", c.Id) & Tag("C_CardNr", c.Number) & Tag("C_CustomerId", c.Owner.Id) & Tag("C_Status", c.Status) & Tag("C_Balance", Money(c.Owner.Balance))
        For Each t In InfoTags
            Dim v As String = Nothing
            s &= Tag(t, If(c.Owner.Info.TryGetValue(t, v), v, ""))
        Next
        Return s
    End Function

    Function Handle(q As Dictionary(Of String, String)) As String
        If Arg(q, "usr") <> User OrElse Arg(q, "pwd") <> Password Then Return Tag("ErrMsg", "Access denied")
        Dim a = Arg(q, "a"), b = Arg(q, "b")
        Select Case Arg(q, "action").ToLowerInvariant()
            Case "getcardinfo", "cardlookup"
                Dim c = CardByNumber(a)
                Return If(c Is Nothing, Tag("ErrMsg", "Card not found!"), CardInfo(c))
            Case "createnewcard"
                If a.Trim() = "" Then Return Tag("ErrMsg", "No card number!")
                If CardByNumber(a) IsNot Nothing Then Return Tag("ErrMsg", "Card already exists!")
                Dim owner As Customer = Nothing
                If b.ToLowerInvariant() = "new" Then
                    owner = New Customer With {.Id = NextId}
                    NextId += 1
                    Customers(owner.Id) = owner
                ElseIf Not Customers.TryGetValue(CLng(Val(b)), owner) Then
                    Return Tag("ErrMsg", "Customer not found!")
                End If
                Dim card As New Card With {.Id = NextId, .Number = a.Trim(), .Owner = owner, .Portal = Arg(q, "c")}
                NextId += 1
                Cards.Add(card)
                Return Tag("O_CardId", card.Id) & Tag("O_CustId", owner.Id) & Tag("O_Portal", card.Portal)
            Case "editcustomerinfo"
                Dim c = CardById(a)
                If c Is Nothing OrElse c.Owner.Id.ToString() <> b.Trim() Then Return Tag("ErrMsg", "Card not found!")
                For i = 0 To InfoTags.Length - 1
                    c.Owner.Info(InfoTags(i)) = Arg(q, ChrW(AscW("c"c) + i))
                Next
                Return Tag("I_CustomerId", c.Owner.Id)
            Case "addpointsmulti", "redeempointsmulti"
                Dim c = CardById(a)
                If c Is Nothing Then Return Tag("Msg", "Card not found!")
                If c.Status = 3 Then Return Tag("Msg", "Card is blocked!")
                Dim sign = If(Arg(q, "action").ToLowerInvariant().StartsWith("add"), 1D, -1D)
                Dim f = b.Split("¤"c)
                If f.Length < 3 OrElse f.Length Mod 3 <> 0 Then Return Tag("Msg", "Wrong point lines!")
                Dim amounts As New List(Of Decimal)
                For i = 0 To f.Length - 1 Step 3
                    Dim v As Decimal
                    If Not Decimal.TryParse(f(i + 2), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, v) OrElse v < 0 Then Return Tag("Msg", "Wrong amount: " & f(i + 2))
                    amounts.Add(v)
                Next
                If c.Owner.Balance + sign * amounts.Sum() < 0 Then Return Tag("Msg", "Not enough points!")
                For i = 0 To amounts.Count - 1
                    Dim before = c.Owner.Balance
                    c.Owner.Balance += sign * amounts(i)
                    Dim l As New LogLine With {.Id = NextId, .Owner = c.Owner}
                    NextId += 1
                    l.Xml = Tag("L_Dato", Math.Floor(Now.ToOADate())) & Tag("L_CardNr", c.Number) & Tag("L_IssuedBy", User) &
                        Tag("L_TransType", If(sign > 0, "Add", "Redeem")) & Tag("L_Amount", Money(amounts(i))) & Tag("L_Description", f(i * 3 + 1)) &
                        Tag("L_BalanceBefore", Money(before)) & Tag("L_BalanceAfter", Money(c.Owner.Balance))
                    Log.Add(l)
                Next
                Return Tag("Balance", Money(c.Owner.Balance))
            Case "loglookup"
                Dim s As New StringBuilder
                For Each l In Log.Where(Function(x) x.Owner.Id.ToString() = a.Trim())
                    s.Append("<L_id value=""" & l.Id & """>")
                    s.Append(l.Xml & "</L_id>")
                Next
                Return s.ToString()
            Case "blockcard", "unblockcard"
                Dim c = CardById(a)
                If c Is Nothing Then Return Tag("Msg", "Card not found!")
                Dim block = Arg(q, "action").ToLowerInvariant() = "blockcard"
                c.Status = If(block, 3, 1)
                Return Tag("Msg", If(block, "b.l.o.c.k.e.d", "u.n.b.l.o.c.k.e.d")) & Tag("Reason", b)
            Case Else
                Return Tag("ErrMsg", "Unknown action!")
        End Select
    End Function
End Module
