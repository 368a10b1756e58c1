' Tests the CAT card payment screen end to end. Each test creates a card with credit on the CAT
' server through the shared connection and writes an unpaid receipt straight into the till
' database. It then runs the payment program in a child process that clicks the named buttons, and
' checks the card's balance, the receipt's pay method and the program's printed output. Card and
' Balance exchange the server's XML messages, while Sql and Receipt open a connection of their own
' on each call.
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal

' frmCATCassys as the till starts it ("server;database;uid;pwd;bonnumber;amount;terminal"): till
' terminal 1 of the till database (db/parts/013_CATCassys.sql) reaches the CAT server stand-in on
' 127.0.0.1:27010 with reader KASSA1.
Public Class PaymentTests
    ''' <summary>
    ''' One connection object serves Card and Balance and is also handed to the CATCONNECTION global
    ''' in the constructor.
    ''' </summary>
    Private ReadOnly Cat As New DormeRex.frmCATconnection

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these globals are set again before every test,
    ''' ahead of any message Card or Balance sends.
    ''' </summary>
    Public Sub New()
        Server = "127.0.0.1" : Database = "cassys" : UID = "velsarix" : PWD = "velsarix"
        ST3(132) = "127.0.0.1" : ST3(133) = "27010" : ST3(135) = "KASSA1"
        CATCONNECTION = Cat
    End Sub

    ' A new card holding cents on credit 1, lying on reader KASSA1.
    Private Function Card(cents As Long) As Long
        ' WRITE sends an insert message and GetXMLValue reads the new card's id from the reply;
        ' Card(2000) puts 2000 cents on credit 1.
        Return CLng(Cat.GetXMLValue(Cat.WRITE("<MESSAGE><insert><variable><printername>KASSA1</printername></variable><card><cardtypeid>1</cardtypeid><credits><credit><id>1</id><amount>" & cents & "</amount></credit></credits></card></insert></MESSAGE>"), "id"))
    End Function

    Private Function Balance(id As Long) As String
        ' Returns the amount field of the select reply as text, so after 1250 of 2000 cents are
        ' paid it gives "750".
        Return Cat.GetXMLValue(Cat.WRITE("<MESSAGE><select><condition><id>" & id & "</id></condition></select></MESSAGE>"), "amount")
    End Function

    Private Shared Function Sql(text As String) As Object
        Dim c = New clMySQL().open("127.0.0.1", "cassys", "velsarix", "velsarix")
        Dim rs As New ADODB.Recordset
        rs.Open(text, c)
        ' An empty result gives Nothing, which CInt later turns into 0.
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        c.Close()
        Return v
    End Function

    ' A receipt of the till, not yet paid.
    Private Shared Sub Receipt(bon As Long)
        Dim c = New clMySQL().open("127.0.0.1", "cassys", "velsarix", "velsarix")
        ' Uses replace into rather than insert, so the fixed receipt numbers can be written again
        ' on a rerun where the table keys on the number, each time with pay method 0.
        c.Execute("replace into tblofficial (fldbonnumber, fldpaymethod) values ('" & bon & "', 0)")
        c.Close()
    End Sub

    ' The till's start of the program with its command line; clicks as the person at the till.
    Private Shared Function Till(commandline As String, clicks As String) As String
        ' The test assembly is itself the executable, started under mono with the whole till
        ' command line as one quoted argument.
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "013_CATCassys.Tests.exe") & """ """ & commandline & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("CLICK") = clicks
        ' The Dutch-Belgian locale is what lets ReadsTheCardsBalanceAndCancels expect 1250 cents
        ' shown with a decimal comma, as 12,5.
        start.EnvironmentVariables("LANG") = "nl_BE.UTF-8"
        Dim p = Process.Start(start)
        ' Reading all output before waiting keeps the child from blocking on a full pipe; the wait
        ' then allows 60 seconds.
        Dim output = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Return output
    End Function

    <Fact>
    Public Sub PaysTheReceiptWithTheCard()
        Dim id = Card(2000)
        Receipt(913101)
        Till("127.0.0.1;cassys;velsarix;velsarix;913101;1250;1", "btPay")
        Assert.Equal("750", Balance(id))
        ' 2000 minus 1250 leaves 750 cents on the card, and the receipt's pay method is expected
        ' to move from 0 to 13.
        Assert.Equal(13, CInt(Sql("select fldpaymethod from tblofficial where fldbonnumber = '913101'")))
    End Sub

    <Fact>
    Public Sub RefusesACardWithTooLittleCredit()
        Dim id = Card(500)
        Receipt(913102)
        ' The refusal text reaches the output through the message line the till prints for each
        ' box it answers, and btCancel then closes the screen with card and receipt unchanged.
        Dim output = Till("127.0.0.1;cassys;velsarix;velsarix;913102;1250;1", "btPay,btCancel")
        Assert.Contains("bedrag op de kaart is ontoereikend", output)
        Assert.Equal("500", Balance(id))
        Assert.Equal(0, CInt(Sql("select fldpaymethod from tblofficial where fldbonnumber = '913102'")))
    End Sub

    <Fact>
    Public Sub ReadsTheCardsBalanceAndCancels()
        Dim id = Card(2000)
        Receipt(913103)
        Dim output = Till("127.0.0.1;cassys;velsarix;velsarix;913103;1250;1", "btReadCard,btCancel")
        Assert.Contains("txtCARDID=" & id, output)
        Assert.Contains("txtcurrentamount=20", output)
        Assert.Contains("txtamount=12,5", output)
        Assert.Equal(0, CInt(Sql("select fldpaymethod from tblofficial where fldbonnumber = '913103'")))
    End Sub
End Class
