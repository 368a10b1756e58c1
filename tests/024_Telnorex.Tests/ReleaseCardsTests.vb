' Releases a card by scanning it into frmReleaseCards. The test first gives Els a card in tblkeys
' and an active door record for a reservation that ended yesterday, then types the card and checks
' that all three are undone.
Imports System.Windows.Forms
Imports Xunit

' frmReleaseCards (017's toolbar "Kaarten vrijgeven"): a returned card is scanned.
Public Class ReleaseCardsTests
    <Fact>
    Public Sub AScannedCardIsReleasedAndTheEndedReservationClosed()
        ' The reservation ended yesterday, so the release is expected to close it too.
        Dim g = NewGuest(Today.AddDays(-7), Today.AddDays(-1))
        Dim card = CStr(9300000 + g.Cid)
        Dim lcode = Code(g.Cid, 0)
        Exec("insert into tblkeys (fldkey,fldcustomerid,fldcustomerindex,fldindex) values ('" & card & "'," & g.Cid & ",0,1)")
        Dim c As New Global.Telnorex.telnorex.TelnorexCustomer(lcode)
        c.SetNames("Els", "Maes")
        c.AddBadge(True, card, Today.AddDays(-7), Today.AddDays(-1))
        c.ToFile()
        Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "w" & lcode).WaitForExit(30000)
        Assert.True(Guest(lcode).active)
        Using f As New Global.Telnorex.frmReleaseCards
            f.Show()
            TypeLine(Ctl(Of TextBox)(f, "txtCard"), "0" & card) ' as a reader types it, ending with Enter
        End Using
        Assert.Null(Scalar("select fldkey from tblkeys where fldkey = '" & card & "'"))
        Assert.False(Guest(lcode).active)
        Assert.Null(Guest(lcode).badgeItemInfos)
        ' The reservation's fldinout and fldstatus are read back as one string.
        Assert.Equal("2,6", Scalar("select concat(fldinout,',',fldstatus) from tblreservation where fldreservationid = " & g.Rid))
    End Sub
End Class
