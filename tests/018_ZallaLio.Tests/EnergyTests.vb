' Tests reading electricity meters for one reservation or for all objects, with the usage charged
' as reservation lines or as an invoice. It also tests switching a power post off at checkout and
' the arithmetic of a meter that rolls over. xUnit builds a new instance for every test, so the
' constructor runs each time. Each test therefore gets its own object, whose last reading is 100,
' and a reservation from 20 days ago to 5 days ahead. Each expected usage is the new reading minus
' 100.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Public Class EnergyTests
    Private ReadOnly pUse As Long, pFix As Long, cust As Long, o As Long, r As Long

    ''' <summary>An object with an electricity meter (last reading 100) booked by one customer; the
    ''' electricity settings point at a usage product and a fixed product.</summary>
    Public Sub New()
        Start()
        pUse = Product("ZallaTest kWh", 0.3)
        pFix = Product("ZallaTest meterhuur", 5)
        ST2(S2.enEnergyElectricityUsed) = 1 : ST2(S2.enEnergyElectricityNightUsed) = 0 : ST2(S2.enEnergyWaterUsed) = 0 : ST2(S2.enEnergyGasUsed) = 0
        ST2(S2.enEnergyElectricityProduct) = pUse : ST2(S2.enEnergyElectricityStraight) = pFix : ST2(S2.enEnergyElectricityFreeUnits) = 0
        ST2(S2.enEnergyRefundProduct) = 0 : ST3(S3.enExtraEnergyProducts) = "" : ST1(S1.enICY) = False : ST1(246) = False
        cust = Customer("Energie")
        o = Obj("Energie")
        ' The settings row gives the object flddigit 5, which matches the five-digit meter that
        ' MeterRollsOverPastItsDigits rolls over.
        Exec("insert into tblenergysettings (fldobjectid,fldtype,fldused,flddigit) values (" & o & ",1,1,5)")
        Exec("insert into tblenergydata (fldobjectid,fldtype,fldvalue,flddate) values (" & o & ",1,100,'" & Format(Now.AddDays(-20), "yyyy-MM-dd") & "')")
        r = Res(cust, Format(Now.AddDays(-20), "yyyy-MM-dd"), Format(Now.AddDays(5), "yyyy-MM-dd"), o)
    End Sub

    <Fact>
    Public Sub ReadingsForOneReservationGoOnTheCalculation()
        Dim f As New ZallaLio.frmEnergyForReservation
        Dim cn = New clMySQL().open()
        f.LoadForReservation(cn, r)
        cn.Close()
        f.Show()
        ' The grid has a header row plus one meter row, and column od1 holds the last reading,
        ' 100.
        Assert.Equal(2, f.vs.Rows.Count)
        Assert.Equal(100.0, CDbl(f.vs(1, "od1")))
        Edit(f.vs, 1, "nd1", "180")
        Click(f, "ToolStripButton1")
        f.Close()
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblenergydata where fldobjectid = " & o & " and fldvalue = 180 and fldreservationid = " & r)))
        ' 180 - 100 = 80 units go on the usage product, and the fixed product adds a line whose
        ' sum is its price, 5.
        Assert.Equal(80.0, CDbl(Scalar("select fldqty from tblreservationproducts where fldreservationid = " & r & " and fldproductid = " & pUse)))
        Assert.Equal(5.0, CDbl(Scalar("select fldsum from tblreservationproducts where fldreservationid = " & r & " and fldproductid = " & pFix)))
        Assert.StartsWith("Beginstand : 100", CStr(Scalar("select flddescription from tblreservationproducts where fldreservationid = " & r & " and flddescription like 'Beginstand%'")))
    End Sub

    ''' <summary>
    ''' LoadForAll lists more objects than this test's own, so the row is looked up by object id;
    ''' the result is -1 when the object is absent.
    ''' </summary>
    Private Function RowOf(f As ZallaLio.frmEnergyForAll) As Integer
        For i = 1 To f.vs.Rows.Count - 1
            If CLng(f.vs(i, "objectid")) = o Then Return i
        Next
        Return -1
    End Function

    <Fact>
    Public Sub ReadingsForAllObjectsGoOnTheCalculation()
        Dim f = Open(Of ZallaLio.frmEnergyForAll)()
        Dim cn = New clMySQL().open()
        f.LoadForAll(cn, ReservationType.All)
        cn.Close()
        Dim i = RowOf(f)
        Assert.Equal(r, CLng(f.vs(i, "reservationid")))
        Edit(f.vs, i, "nd1", "130")
        ' The calculation option writes the usage to the reservation: 130 - 100 = 30 units.
        f.rbCalculation.Checked = True
        f.btok.PerformClick()
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblenergydata where fldobjectid = " & o & " and fldvalue = 130 and fldreservationid = " & r)))
        Assert.Equal(30.0, CDbl(Scalar("select fldqty from tblreservationproducts where fldreservationid = " & r & " and fldproductid = " & pUse)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReadingsForAllObjectsGoOnAnInvoice()
        ST1(37) = True
        Dim f = Open(Of ZallaLio.frmEnergyForAll)()
        Dim cn = New clMySQL().open()
        f.LoadForAll(cn, ReservationType.All)
        cn.Close()
        Dim i = RowOf(f)
        Edit(f.vs, i, "nd1", "160")
        f.rbInvoice.Checked = True
        f.btok.PerformClick()
        Dim inv = CLng(Scalar("select fldinvoiceid from tblinvoice where fldreservationid = " & r))
        ' 160 - 100 = 60 units land on the invoice found by the reservation id, and a line's
        ' description carries the closing reading.
        Assert.Equal(60.0, CDbl(Scalar("select fldqty from tblinvoicedetail where fldinvoiceid = " & inv & " and fldproductid = " & pUse)))
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblinvoicedetail where fldinvoiceid = " & inv & " and flddescription like 'Eindstand : 160%'")))
        f.Close()
    End Sub

    <Fact>
    Public Sub CheckOutSwitchesThePowerPostOff()
        ' The ICY posts stand-in (stubs/IcyPosts, started by .ci/services.sh).
        ST1(S1.enICY) = True : ST1(320) = False
        ST3(165) = "127.0.0.1" : ST3(166) = "icy" : ST3(167) = "icy" : ST2(290) = 27011
        ' Mod binds before +, so the post number is 1800 plus the object id's last two digits; for
        ' example, object 4321 gives post 1821.
        Dim post = 1800 + o Mod 100
        ' The post is switched on first and the settings row records it as on, so the checkout
        ' steps have something to switch off.
        Assert.True(New DormeRex.icy().setdevice(post, True, 10))
        Exec("update tblenergysettings set fldicyid = " & post & ", fldicycurstatus = 1, fldicycurpower = 10 where fldobjectid = " & o)
        ' As 012's reservation card does when a stay is finished.
        Dim f As New ZallaLio.frmEnergyForReservation
        Dim cn = New clMySQL().open()
        f.LoadForReservation(cn, r, False)
        f.ReadICYStatus(True)
        f.SetICY()
        cn.Close()
        Assert.False(New DormeRex.icy().GetDevice(post).GetOnOff())
        Assert.Equal(0L, CLng(Scalar("select fldicycurstatus from tblenergysettings where fldobjectid = " & o)))
        f.Dispose()
        ' The constructor sets this back to False for every test anyway, so a failed assertion
        ' above does not leave it on for the next test.
        ST1(S1.enICY) = False
    End Sub

    <Fact>
    Public Sub MeterRollsOverPastItsDigits()
        ' With five digits the counter wraps at 100000: 100000 - 99950 + 30 = 80. In the second
        ' call, 120 - 100 = 20 used, less 50 free units, gives 0 rather than -30.
        Dim cn = New clMySQL().open()
        ' A five-digit meter going from 99950 to 30 used 80 units.
        Assert.Equal(80.0, ZallaLio.Procedures.CalcEnergy(cn, o, enEnergy.Electricity, 99950, 30, 0))
        ' Free units never make the usage negative.
        Assert.Equal(0.0, ZallaLio.Procedures.CalcEnergy(cn, o, enEnergy.Electricity, 100, 120, 50))
        cn.Close()
    End Sub
End Class
