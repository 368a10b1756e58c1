' Drives the Compubonus card and points calls, giving each test fresh card numbers from NewTag and
' a fresh customer from Db.NewCustomer after Db.Start. Any call that shows a message or input box
' needs its answers queued with Ui.Answer before the call, because the dialog blocks inside it and
' only the timer can close it. Asserting that the returned queue is empty afterwards proves every
' expected dialog really appeared. CardFor and Points wrap the calls that each show exactly one
' message, so other tests reuse them.
Imports TordeDor
Imports Xunit

' The CompuBonus card jobs as 012's reservation screen calls them, against the gateway stand-in
' (stubs/CompuBonus on 127.0.0.1:27020) and MariaDB. Every card and customer is the test's own.
Public Class CompubonusTests
    Private Shared Function NewTag() As String
        ' "T" plus the first nine hex digits of a new GUID in upper case, ten characters in all,
        ' such as "T3F9A0C21B".
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 9).ToUpper()
    End Function

    ''' <summary>"Kaart aanmaken": a new card for the customer; the service first says it does not know it.</summary>
    Private Shared Function CardFor(customer As Long) As String
        Dim card = NewTag()
        ' Queued before CreateNewCard, because the message it shows blocks until the timer presses
        ' OK.
        Dim left = Ui.Answer(Ui.Press("OK"))
        Assert.True(New Compubonus().CreateNewCard(card, customer))
        ' An empty queue shows the one expected message was shown and answered.
        Assert.Empty(left)
        Return card
    End Function

    ''' <summary>Points calls go through clWeb, whose HTTP licence check fails and says so first.</summary>
    Private Shared Function Points(add As Boolean, card As String, amount As Double) As Boolean
        Dim left = Ui.Answer(Ui.Press("OK"))
        Dim cb As New Compubonus
        ' Assigning to the function name sets the result while still letting the assert below run.
        Points = If(add, cb.AddPoints(card, amount), cb.RedeemPoints(card, amount))
        Assert.Empty(left)
    End Function

    <Fact>
    Public Sub ReadsASwipeAndRefusesAWrongLength()
        Db.Start()
        Dim cb As New Compubonus
        ' The swipe's leading ";" and trailing "?" are stripped, leaving the 16 digits.
        Ui.Answer(Ui.Typed(";1234567890123456?"))
        Assert.Equal("1234567890123456", cb.GetCompuBonusCard())
        ' A ten-character entry is returned unchanged.
        Ui.Answer(Ui.Typed("AB12345678"))
        Assert.Equal("AB12345678", cb.GetCompuBonusCard())
        ' Two answers in order: the five-character entry is typed, then the message that refuses
        ' it is confirmed, and "" comes back.
        Dim left = Ui.Answer(Ui.Typed("12345"), Ui.Press("OK"))
        Assert.Equal("", cb.GetCompuBonusCard())
        Assert.Empty(left)
    End Sub

    <Fact>
    Public Sub CreatesACardAndLooksUpCardAndCustomer()
        Db.Start()
        Dim cust = Db.NewCustomer("Cb" & NewTag())
        Dim card = CardFor(cust)
        Assert.Equal(CLng(cust), CLng(Db.Scalar("select fldcustomerid from tblcompubonuscards where fldcardnumber = '" & card & "'")))
        Dim cb As New Compubonus
        Assert.True(cb.GetCardID(card) > 0)
        Assert.True(cb.GetCustomerID(card) > 0)
        ' A newly created card is stored with status 1.
        Assert.Equal(1, CInt(Db.Scalar("select fldstatus from tblcompubonuscards where fldcardnumber = '" & card & "'")))
        Assert.True(cb.CustomerHasCards(cust))
        ' The same card again: the service knows it, so it is refused.
        Dim left = Ui.Answer(Ui.Press("OK"))
        ' A different customer does not help; the number is already known, so the call returns
        ' False after one message.
        Assert.False(cb.CreateNewCard(card, Db.NewCustomer("Cb" & NewTag())))
        Assert.Empty(left)
    End Sub

    <Fact>
    Public Sub ASecondCardJoinsTheServiceCustomerOfTheFirst()
        Db.Start()
        Dim cust = Db.NewCustomer("Cb" & NewTag())
        Dim first = CardFor(cust), second = CardFor(cust)
        Dim cb As New Compubonus
        ' Both cards of one customer resolve to the same service customer id.
        Assert.Equal(cb.GetCustomerID(first), cb.GetCustomerID(second))
    End Sub

    <Fact>
    Public Sub AddsAndRedeemsPoints()
        Db.Start()
        Dim card = CardFor(Db.NewCustomer("Cb" & NewTag()))
        Assert.True(Points(True, card, 12.5))
        ' Redeeming 20 after adding 12.5 is refused, while 2.5 then succeeds.
        Assert.False(Points(False, card, 20))
        Assert.True(Points(False, card, 2.5))
        ' An unknown card number gives id 0.
        Assert.Equal(0L, New Compubonus().GetCardID("X" & NewTag()))
    End Sub

    <Fact>
    Public Sub LogScreenListsTheTransactions()
        Db.Start()
        Dim card = CardFor(Db.NewCustomer("Cb" & NewTag()))
        Points(True, card, 12.5)
        Points(False, card, 2.5)
        ' An MDI container is made Mainform before LogLookup; Single then requires that exactly
        ' one frmCompuBonusLog is open.
        Dim main As New Form With {.IsMdiContainer = True}
        JalveRix.clGlobal.Mainform = main
        main.Show()
        Call New Compubonus().LogLookup(card)
        Dim log = Application.OpenForms.OfType(Of frmCompuBonusLog)().Single()
        Dim vs = CType(log.Controls.Find("vsLookUP", True)(0), C1.Win.C1FlexGrid.C1FlexGrid)
        ' Three rows: the header plus one row for each of the two points calls.
        Assert.Equal(3, vs.Rows.Count)
        Assert.Equal(card, vs(1, 2))
        Assert.Equal("Add", vs(1, 4))
        Assert.Equal("12.50", vs(1, 5))
        Assert.Equal("Redeem", vs(2, 4))
        ' 10.00 equals the 12.50 added less the 2.50 redeemed.
        Assert.Equal("10.00", vs(2, 8))
        main.Close()
    End Sub

    <Fact>
    Public Sub StoresDeletesBlocksAndUnblocksCards()
        Db.Start()
        Dim cust = Db.NewCustomer("Cb" & NewTag())
        Dim card = CardFor(cust)
        Dim cb As New Compubonus
        Assert.True(cb.BlockCard(card, "verloren"))
        ' GetCardID is called before the status is read, and the row holds status 3 after it.
        cb.GetCardID(card)
        Assert.Equal(3, CInt(Db.Scalar("select fldstatus from tblcompubonuscards where fldcardnumber = '" & card & "'")))
        Dim left = Ui.Answer(Ui.Press("OK"))
        ' Adding points to a blocked card is refused with one message.
        Assert.False(cb.AddPoints(card, 5))
        Assert.Empty(left)
        Assert.True(cb.UnblockCard(card))
        Assert.True(Points(True, card, 5))

        Dim other = NewTag()
        ' A second card stored directly, so after DeleteCard removes the first the customer still
        ' has a card.
        Assert.True(cb.StoreCard(other, cust))
        Assert.True(cb.DeleteCard(card))
        Assert.Null(Db.Scalar("select fldcustomerid from tblcompubonuscards where fldcardnumber = '" & card & "'"))
        Assert.True(cb.CustomerHasCards(cust))
        ' Removes every card of the customer, after which CustomerHasCards is False.
        Assert.True(cb.DeleteCardsFromCustomer(cust))
        Assert.False(cb.CustomerHasCards(cust))
    End Sub

    <Fact>
    Public Sub ImportsTheCustomerOfACard()
        Db.Start()
        Dim name = "Cb" & NewTag()
        Dim cust = Db.NewCustomer(name)
        Dim card = CardFor(cust)
        Dim cb As New Compubonus
        ' While the local contact still matches, the existing customer id is returned.
        Assert.Equal(cust, cb.ReadCustomerFromCard(card))
        ' Unknown here: the card's customer becomes a new one.
        Db.Exec("update tblcustomercontacts set fldname = 'weg' where fldcustomerid = " & cust)
        Dim made = cb.ReadCustomerFromCard(card)
        Assert.NotEqual(cust, made)
        Assert.Equal("Brugge", Db.Scalar("select fldcity from tblcustomercontacts where fldindex = 0 and fldname = '" & name & "' and fldcustomerid = " & made))
    End Sub

    <Fact>
    Public Sub PicksTheCardOfACustomer()
        Db.Start()
        Dim cust = Db.NewCustomer("Cb" & NewTag())
        Dim cb As New Compubonus
        Assert.Equal("", cb.SelectCardFromCustomer(cust, False))
        Dim first = NewTag(), second = NewTag()
        cb.StoreCard(first, cust)
        ' With one stored card it is returned without a dialog.
        Assert.Equal(first, cb.SelectCardFromCustomer(cust))
        cb.StoreCard(second, cust)
        ' With two cards a picker opens; the handler selects the second in lstCards and presses
        ' the btok tool-strip item.
        Dim left = Ui.Answer(Sub(f)
                                 Dim lst = CType(f.Controls.Find("lstCards", True)(0), ListBox)
                                 lst.SelectedItem = second
                                 f.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = "btok").PerformClick()
                             End Sub)
        Assert.Equal(second, cb.SelectCardFromCustomer(cust))
        Assert.Empty(left)
    End Sub
End Class
