' Tests the CAT card jobs through the application's shared connection form and the card screens. A
' test first creates a card on the server with a raw insert message sent by WRITE and reads the
' new id from the reply with GetXMLValue. It then lays the card on the desk reader with a place
' message naming ST3(135). Next it drives a connection method or a form. Results are read back
' both from the server with a select message and from the velsarix database through Scalar.
' Payment checks count matching rows before and after, so rows from earlier runs do not matter.
' Dialogs is given the answers for the prompts a form raises, and its Seen list is compared with
' the titles shown.
Imports Xunit
Imports DormeRex
Imports JalveRix.clGlobal

' The CAT card jobs against the card server stand-in (stubs/CatServer on ST3(132):ST3(133)); the
' reader the desk uses is ST3(135).
Public Class CatTests
    ''' <summary>
    ''' Holds the global CATCONNECTION instance rather than a new form, so every test talks through
    ''' the same connection.
    ''' </summary>
    Private ReadOnly Cat As frmCATconnection

    Public Sub New()
        ' Env.Ready must run before CATCONNECTION is read.
        Env.Ready()
        Cat = CATCONNECTION
    End Sub

    ' A new card on the server, laid on the reader as a person does at the desk.
    Private Function CardOnReader() As Long
        ' Card type 1 with no dates. CLng throws if the reply has no "id" element, so a server
        ' error stops the test here.
        Dim id = CLng(Cat.GetXMLValue(Cat.WRITE("<MESSAGE><insert><card><cardtypeid>1</cardtypeid></card></insert></MESSAGE>"), "id"))
        ' The place message puts the card id on the reader named by ST3(135); later reads without
        ' an id, such as readPoints, pick it up from there.
        Cat.WRITE("<MESSAGE><place><variable><printername>" & ST3(135) & "</printername></variable><condition><id>" & id & "</id></condition></place></MESSAGE>")
        Return id
    End Function

    ' A guest with two persons and one key, whose card on the server has dates.
    Private Function KeyOfGuest(customer As Long) As Long
        ' Unlike CardOnReader, this card carries begin and end dates and times, and it is not
        ' placed on the reader.
        Dim id = CLng(Cat.GetXMLValue(Cat.WRITE("<MESSAGE><insert><card><cardtypeid>1</cardtypeid><begindate>01-06-2031</begindate><enddate>10-06-2031</enddate><begintime>08:00</begintime><endtime>23:59</endtime></card></insert></MESSAGE>"), "id"))
        Guest(customer, "Kaart", customer)
        ' The contact gets index 1 while the key points at customer index 0, so a later choice of
        ' person can be seen moving the key to index 1.
        Exec("velsarix", "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & customer & ",1,'Kaart','Dora')",
             "insert into tblkeys (fldcustomerid,fldcustomerindex,fldindex,fldkey,fldtype) values (" & customer & ",0,0,'" & id & "',0)")
        Return id
    End Function

    <Fact>
    Public Sub ConnectsWritesCreditsAndReadsAmountAndPoints()
        Dim id = CardOnReader()
        ' Amount 12.5 with 30 and 40 points; the reads below must return exactly these.
        Assert.True(Cat.UpdateCredits(id, 12.5, 30, 40))
        Dim p2, p3, read As Long
        ' readPoints returns True, which CInt turns into -1 in Visual Basic. The two points come
        ' back through the ByRef arguments.
        Assert.Equal(-1, CInt(Cat.readPoints(p2, p3)))
        Assert.Equal({30L, 40L}, {p2, p3})
        ' getCardAmount also fills read with the id of the card it found, which must be the card
        ' just placed.
        Assert.Equal(12.5, Cat.getCardAmount(read))
        Assert.Equal(id, read)
        Assert.Equal(id, Cat.getCARDID())
        ' At least two logged messages must mention this card's id element; the count is not exact
        ' because the connection may log more.
        Assert.True(CLng(Scalar("velsarix", "select count(*) from tblcatcom where fldmessage like '%<id>" & id & "</id>%'")) >= 2)
    End Sub

    <Fact>
    Public Sub PaymentsScreenTopsUpTheCardOnTheReaderAndBooksThePayment()
        Dim id = CardOnReader()
        Exec("velsarix", "replace into tblpaymethods (fldpayid,fldmethod,flddeleted,fldsort) values (2101,'Cash 2101',0,0)")
        Const Booked = "select count(*) from tblinvoicepayment where fldinfo = 'opwaarding kaart' and fldsum = 25"
        ' Earlier runs may already have booked a 25 top-up, so only an increase of exactly one is
        ' checked.
        Dim before = CLng(Scalar("velsarix", Booked))
        Using f As New frmCATPayments, answers As New Dialogs("OK")
            f.Show()
            ' btok reads the card on the reader, and its id appears in TextBox3.
            Click(f, "btok")
            Assert.Equal(CStr(id), Find(Of TextBox)(f, "TextBox3").Text)
            Find(Of ComboBox)(f, "cbPaymethod").SelectedIndex = 0
            Find(Of TextBox)(f, "TextBox2").Text = "25"
            Click(f, "btValidate")
            Assert.Equal("25", Find(Of TextBox)(f, "TextBox1").Text)
            ' Validating shows exactly one prompt, titled "C A T connection", answered with OK.
            Assert.Equal({"C A T connection"}, answers.Seen)
        End Using
        Assert.Equal(before + 1, CLng(Scalar("velsarix", Booked)))
    End Sub

    <Fact>
    Public Sub WritingWithoutACardOnTheReaderFailsAndBooksNothing()
        ' A card id 0 is placed on a reader named EMPTYREADER, and ST3(135) is pointed there so
        ' the write finds no usable card.
        Cat.WRITE("<MESSAGE><place><variable><printername>EMPTYREADER</printername></variable><condition><id>0</id></condition></place></MESSAGE>")
        Dim reader = ST3(135)
        ST3(135) = "EMPTYREADER"
        Try
            Using answers As New Dialogs("OK", "OK")
                ' The write fails and only one of the two queued OK answers is used. The Finally
                ' block restores the reader name so later tests use the real one.
                Assert.False(Cat.UpdateAmount(5, "+", False, 1, 0))
                Assert.Equal(1, answers.Seen.Count)
            End Using
        Finally
            ST3(135) = reader
        End Try
    End Sub

    <Fact>
    Public Sub KeysScreenCreatesACardPerPersonForTheReservation()
        Guest(2101030, "Sleutel", 2101030)
        ST1(256) = True : ST3(139) = "Gast" : ST3(140) = "Gast" : ST3(138) = "TESTPRINTER"
        Using f As New frmCATkeys, answers As New Dialogs("btok", "OK")
            f.LoadKeys(2101030)
            ' The reservation fields are set after LoadKeys and before Show. Their 1 and 10 June
            ' 2031 reappear on the new card as 01-06-2031 and 10-06-2031, day first.
            f.resbegin = #6/1/2031# : f.resend = #6/10/2031# : f.reservationid = 2101030
            f.Show()
            Click(f, "btAdd")
            ' btAdd first asks which persons get a card, answered with "btok", then shows a
            ' notice.
            Assert.Equal({"Selecteer personen", "Melding"}, answers.Seen)
        End Using
        Dim key = CStr(Scalar("velsarix", "select fldkey from tblkeys where fldcustomerid = 2101030"))
        Dim card = Cat.WRITE("<MESSAGE><select><condition><id>" & key & "</id></condition></select></MESSAGE>")
        Assert.Equal("01-06-2031", Cat.GetXMLValue(card, "begindate"))
        Assert.Equal("10-06-2031", Cat.GetXMLValue(card, "enddate"))
    End Sub

    <Fact>
    Public Sub UpdateAndWriteKeepsTheBalanceAndBooksNoTopUp()
        Dim id = CardOnReader()
        ' The credit amount 4217 is read back further on as 42.17, so 4217 / 100 is the balance in
        ' the card's currency.
        Cat.WRITE("<MESSAGE><update><condition><id>" & id & "</id></condition><card><begindate>01-06-2031</begindate><enddate>10-06-2031</enddate><begintime>08:00</begintime><endtime>23:59</endtime><credits><credit><id>1</id><amount>4217</amount></credit></credits></card></update></MESSAGE>")
        Guest(2101040, "Kaart", 2101040)
        Exec("velsarix", "insert into tblkeys (fldcustomerid,fldcustomerindex,fldindex,fldkey,fldtype) values (2101040,0,0,'" & id & "',0)")
        Const TopUps = "select count(*) from tblinvoicepayment where fldinfo = 'opwaarding kaart' and fldsum = 42.17"
        Dim before = CLng(Scalar("velsarix", TopUps))
        Using f As New frmCATkeys, answers As New Dialogs("Yes")
            f.LoadKeys(2101040)
            f.Show()
            Find(Of ListBox)(f, "lstKeys").SelectedIndex = 0
            ' Update-and-write asks one question, answered Yes. The card balance must stay 42.17,
            ' and the top-up count must not change.
            Click(f, "btUpdateAndWrite")
            Assert.Contains("C A T connection", answers.Seen)
        End Using
        Dim read As Long
        Assert.Equal(42.17, Cat.getCardAmount(read))
        Assert.Equal(before, CLng(Scalar("velsarix", TopUps)))
    End Sub

    <Fact>
    Public Sub SettingANewBalanceBooksOnlyTheDifferenceAsTopUp()
        Dim id = KeyOfGuest(2101044)
        ' KeyOfGuest does not place the card, so it is laid on the reader here before its balance
        ' is set to 12.5.
        Cat.WRITE("<MESSAGE><place><variable><printername>" & ST3(135) & "</printername></variable><condition><id>" & id & "</id></condition></place></MESSAGE>")
        Assert.True(Cat.UpdateCredits(id, 12.5, 0, 0))
        Const TopUps = "select count(*) from tblinvoicepayment where fldinfo = 'opwaarding kaart' and fldsum = 7.5"
        Dim before = CLng(Scalar("velsarix", TopUps))
        ' The answer "20" is the new balance. With 12.5 on the card, 20 - 12.5 = 7.5 is the one
        ' top-up the final assert counts.
        Using f As New frmCATkeys, answers As New Dialogs("20")
            f.LoadKeys(2101044)
            f.Show()
            Click(f, "Button4")
            Click(f, "btAmount")
        End Using
        Assert.Equal(before + 1, CLng(Scalar("velsarix", TopUps)))
    End Sub

    <Fact>
    Public Sub SwimmingCodesGetABarcodeEachAndATicketWithoutReservation()
        Exec("velsarix", "replace into tblproducts (fldproductid,flddescription,flddefaultprice,flddeleted) values (2101,'Zwembad 921',3.5,0)")
        Using f As New frmCATactivateswimmingcodes
            f.Show()
            Dim product = f.Controls.OfType(Of ComboBox).First()
            ' The product is chosen by list item id 2101, not by position, since other products
            ' may fill the list.
            product.SelectedIndex = product.Items.Cast(Of JalveRix.clsLibrary.lstItem).ToList().FindIndex(Function(i) i.GetID = 2101)
            f.Controls.OfType(Of NumericUpDown).First().Value = 2
            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Toevoegen").PerformClick()
            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Activeren").PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            ' Two codes added give two distinct barcodes starting with 9000. The ticket made
            ' without a reservation must hold quantity 2 of the product.
            Assert.Equal(2, f.lstBarcodes.Select(Function(b) b.GetInfo).Distinct().Count(Function(b) b.StartsWith("9000")))
            Assert.Equal(2D, CDec(Scalar("velsarix", "select fldqty from tblticketdetail where fldproductid = 2101 and fldticketid = " & f.NewTicket)))
        End Using
    End Sub

    <Fact>
    Public Sub KeyUpdateSendsADescriptionWithAnAmpersand()
        Dim id = KeyOfGuest(2101042)
        Using f As New frmCATkeys, answers As New Dialogs()
            f.LoadKeys(2101042)
            f.Show()
            Find(Of ListBox)(f, "lstKeys").SelectedIndex = 0
            ' The ampersand goes into the description, and Button1 sends the key update.
            Find(Of TextBox)(f, "txtDescription").Text = "Bed & Breakfast"
            Click(f, "Button1")
            ' Clearing and reselecting the key reloads the description, which must come back
            ' unescaped.
            Find(Of ListBox)(f, "lstKeys").SelectedIndex = -1
            Find(Of ListBox)(f, "lstKeys").SelectedIndex = 0
            Assert.Equal("Bed & Breakfast", Find(Of TextBox)(f, "txtDescription").Text)
        End Using
        ' On the server the same text is stored XML-escaped as &amp; inside the title element.
        Assert.Contains("<title>Bed &amp; Breakfast</title>", Cat.WRITE("<MESSAGE><select><condition><id>" & id & "</id></condition></select></MESSAGE>"))
    End Sub

    <Fact>
    Public Sub ChoosingAPersonLinksTheFirstKey()
        KeyOfGuest(2101043)
        Using f As New frmCATkeys, answers As New Dialogs()
            f.LoadKeys(2101043)
            f.Show()
            Find(Of ListBox)(f, "lstKeys").SelectedIndex = 0
            ' Picking index 1 in cbPerson links the key to the contact that KeyOfGuest inserted
            ' with index 1.
            Find(Of ComboBox)(f, "cbPerson").SelectedIndex = 1
        End Using
        Assert.Equal(1L, CLng(Scalar("velsarix", "select fldcustomerindex from tblkeys where fldcustomerid = 2101043")))
    End Sub
End Class
