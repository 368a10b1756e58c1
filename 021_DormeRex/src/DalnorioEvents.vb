' Shows a grid of database events, each joined to the customer name, card, action description and
' the objects of its reservation. On load and through btNormal the grid holds today's events, and
' a timer then appends newer ones by fetching ids above lastid. GetEvents sets lastid to the id of
' each row it adds, and this relies on every query ordering by ev_id ascending. btloadperiod shows
' a date range instead and sets blnPeriodloaded, which stops the timer until LoadEvents clears it.
' Double-clicking a row opens its reservation, otherwise the customer's last reservation,
' otherwise the customer.
Imports JalveRix

Public Class DalnorioEvents
    Dim mysql As New clMySQL
    Dim cm As New clCommon
    ''' <summary>
    ''' Id of the last event row added. Because rows arrive in ascending ev_id, it ends as the
    ''' highest id shown. Zero means nothing has been loaded yet.
    ''' </summary>
    Dim lastid As Long
    ''' <summary>
    ''' True while the grid holds a chosen period, so the timer does not mix live events into that
    ''' range.
    ''' </summary>
    Dim blnPeriodloaded As Boolean = False

    Private Sub btClose_Click(sender As Object, e As EventArgs)
        ' A count of 1 removes every data row and keeps only the first row, which GetEvents never
        ' fills.
        vsEvents.Rows.Count = 1
        Me.Close()
    End Sub

    Private Sub DalnorioEvents_Load(sender As Object, e As EventArgs) Handles Me.Load
        vsEvents.Styles.Alternate.BackColor = Color.LightGray
        LoadEvents()
    End Sub

    Private Sub LoadPeriod()
        Dim dateout As DateTime
        Dim datein As DateTime
        ' The default range is the last 24 hours. Both bounds are passed to cm.Selectdates before
        ' the query is built from them.
        dateout = Now.AddHours(-24)
        datein = Now
        vsEvents.Rows.Count = 1
        cm.Selectdates(dateout, datein)

        Dim straccess As String
        straccess = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
        straccess = straccess + " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
        straccess = straccess + " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalinformation, Events.ev_createdOn, Events.ev_type, Events.ev_zone"
        straccess = straccess + " from events  where Events.ev_createdOn > '" & Format(dateout, "yyy-MM-dd HH:mm:ss") & "' and events.ev_createdon <= '" & Format(datein.AddDays(1), "yyy-MM-dd HH:mm:ss") & "' order by events.ev_id ASC ;"
        blnPeriodloaded = True
        GetEvents(straccess)
        status.Text = dateout & " <-> " & datein
    End Sub

    Private Sub LoadEvents()
        status.Text = "Huidige transacties"
        vsEvents.Rows.Count = 1
        ' Resetting lastid matters when today has no events. The timer then filters by today's
        ' date instead of using an id left over from an earlier load.
        blnPeriodloaded = False
        lastid = 0
        Dim straccess As String
        straccess = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
        straccess = straccess + " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
        straccess = straccess + " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalinformation, Events.ev_createdOn, Events.ev_type, Events.ev_zone"
        straccess = straccess + " from events where ev_createdOn >= '" & Format(Now, "yyyy-MM-dd") & " 00:00:00' order by events.ev_id ASC LIMIT 2500;"
        GetEvents(straccess)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If blnPeriodloaded = True Then Exit Sub
        Dim straccess As String
        straccess = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
        straccess = straccess + " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
        straccess = straccess + " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalinformation, Events.ev_createdOn, Events.ev_type, Events.ev_zone"
        ' Fetches only events newer than the last one shown, or today's while none is shown. This
        ' also picks up events that today's 2500 limit left out.
        straccess = straccess + " from events where  events.ev_id > " & lastid & If(lastid = 0, " and ev_createdOn >= '" & Format(Now, "yyyy-MM-dd") & " 00:00:00'", "") & " order by events.ev_id ASC;"
        GetEvents(straccess)

        ' New rows are inserted at row 1, so the oldest events sit at the bottom. Cutting from
        ' 20000 to 10000 rows drops those oldest rows.
        If vsEvents.Rows.Count >= 20000 Then vsEvents.Rows.Count = 10000

    End Sub

    ''' <summary>
    ''' Runs the given query and inserts one tab-separated line per record at row 1. Each newer
    ''' event therefore appears above the earlier ones, and lastid is advanced as it goes.
    ''' </summary>
    Private Sub GetEvents(straccess As String)
        Dim mydbcon As ADODB.Connection = Nothing
        Dim myrs As ADODB.Recordset = Nothing
        Dim myconn As ADODB.Connection = Nothing
        Try
            ' Redrawing is suspended during the bulk insert and turned back on in Finally, even
            ' after an error.
            vsEvents.Redraw = False
            mydbcon = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162), True)
            myrs = New ADODB.Recordset
            myrs.Open(straccess, mydbcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If myrs.EOF = False Then
                ' A second connection is opened only when records exist. It serves
                ' GetReservationObjects while the forward-only recordset is still being read on
                ' the first connection.
                myconn = mysql.open("", "", "", "", True)
                While myrs.EOF = False
                    Dim resid As Long = 0
                    ' The leading tab leaves the first column empty. The later columns are date,
                    ' customer, reservation objects, card, type, zone, action, extra info,
                    ' reservation id and customer id.
                    Dim strline As String = vbTab
                    strline += myrs.Fields("ev_createdon").Value & vbTab
                    If IsDBNull(myrs.Fields("customer").Value) = False Then strline += myrs.Fields("customer").Value
                    strline += vbTab
                    If IsDBNull(myrs.Fields("ev_reservations_id").Value) = False Then
                        ' A reservation id of 0 counts as none. resid then stays 0 in its column,
                        ' and a double-click falls through to the customer.
                        If myrs.Fields("ev_reservations_id").Value <> 0 Then
                            resid = myrs.Fields("ev_reservations_id").Value
                            strline += cm.GetReservationObjects(myconn, resid)
                        End If
                    End If
                    strline += vbTab
                    If IsDBNull(myrs.Fields("card").Value) = False Then strline += myrs.Fields("card").Value
                    strline += vbTab
                    strline += myrs.Fields("ev_type").Value & vbTab
                    strline += myrs.Fields("ev_zone").Value & vbTab
                    strline += myrs.Fields("ac_decription").Value & vbTab
                    If IsDBNull(myrs.Fields("ev_additionalinformation").Value) = False Then strline += myrs.Fields("ev_additionalinformation").Value
                    ' The last two columns feed the "resid" and "customerid" lookups in
                    ' vsEvents_DoubleClick.
                    strline += vbTab & resid
                    strline += vbTab & myrs.Fields("ev_customers_id").Value
                    vsEvents.AddItem(strline, 1)
                    lastid = myrs.Fields("ev_id").Value
                    myrs.MoveNext()
                End While
                mysql.Close(myconn)
            End If
            myrs.Close()
            mysql.Close(mydbcon)
        Catch ex As Exception
            ' Rows added before a failure stay in the grid, and lastid keeps the id of the last
            ' one. The next tick continues after that id.
            MsgBox(ex.Message)
        Finally
            vsEvents.Redraw = True
            If myrs IsNot Nothing AndAlso myrs.State <> ADODB.ObjectStateEnum.adStateClosed Then myrs.Close()
            If myconn IsNot Nothing Then mysql.Close(myconn)
            If mydbcon IsNot Nothing Then mysql.Close(mydbcon)
        End Try
    End Sub

    Private Sub vsEvents_DoubleClick(sender As Object, e As EventArgs) Handles vsEvents.DoubleClick
        ' Clicks on the fixed header rows are ignored.
        If vsEvents.Row < vsEvents.Rows.Fixed Then Exit Sub
        If vsEvents(vsEvents.Row, "resid") <> 0 Then
            Mainform.showreservation(vsEvents(vsEvents.Row, "resid"))
        Else
            If vsEvents(vsEvents.Row, "customerid") <> 0 Then
                Dim custid As Long
                custid = vsEvents(vsEvents.Row, "customerid")
                Dim lastrid As Long
                ' A result of 0 means the customer has no reservation. In that case the customer
                ' record opens on its own connection.
                lastrid = cm.getLastReservationfromCustomer(custid)
                If lastrid <> 0 Then
                    Mainform.showreservation(lastrid)
                Else
                    Dim myconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Mainform.showcustomer(myconn, custid)
                    mysql.Close(myconn)
                End If
            End If
        End If
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        cm.SaveExcel(vsEvents, Me.Text, "Events1")
    End Sub

    Private Sub btNormal_Click(sender As Object, e As EventArgs) Handles btNormal.Click
        ' The wait cursor covers the synchronous reload, which blocks the form until GetEvents
        ' returns.
        Cursor = Cursors.WaitCursor
        LoadEvents()
        Cursor = Cursors.Default
    End Sub

    Private Sub btloadperiod_Click(sender As Object, e As EventArgs) Handles btloadperiod.Click
        Cursor = Cursors.WaitCursor
        LoadPeriod()
        Cursor = Cursors.Default
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
