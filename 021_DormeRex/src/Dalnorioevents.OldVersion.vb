' A form that lists access events from the MySQL events table in a grid, with customer name, card
' and action description filled in by subqueries. On load it shows today's events, and a timer
' then adds only events whose ev_id is above the last one read, so the grid grows as new events
' arrive. LoadPeriod switches to a time window and sets blnPeriodloaded, which stops the timer
' from adding rows until Loadevents resets it. Getevents is the shared reader behind all three
' queries: it turns each record into one tab-separated grid row and updates lastid.
' Double-clicking a row opens its reservation, or else the customer's last reservation or customer
' page.
Imports JalveRix
Public Class Dalnorioevents
    Dim mysql As New clMySQL
    Dim cm As New clCommon
    ''' <summary>
    ''' The ev_id of the last record read. Every query orders by ev_id ascending, so this is the
    ''' highest id loaded, and the timer uses it to fetch only newer events.
    ''' </summary>
    Dim lastid As Long
    ''' <summary>
    ''' True while the grid shows a chosen period rather than the live view; the timer adds nothing
    ''' while it is set.
    ''' </summary>
    Dim blnPeriodloaded As Boolean = False

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        vsEvents.Rows.Count = 1
        Me.Close()
    End Sub

    Private Sub Dalnorioevents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vsEvents.Styles.Alternate.BackColor = Color.LightGray
        Loadevents()
    End Sub
    Private Sub LoadPeriod()
        Dim dt1 As DateTime = Now.AddHours(-24)
        Dim dt2 As DateTime = Now
        vsEvents.Rows.Count = 1
        cm.Selectdates(dt1, dt2)
        '------------------query samenstellen
        Dim straccess As String = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
        straccess += " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
        straccess += " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalInformation, events.ev_createdOn, events.ev_type, events.ev_zone"
        straccess += " from events  where events.ev_createdOn > '"
        ' The upper bound adds a day to dt2, so the window reaches one day past the moment it was
        ' built.
        straccess += Format(dt1, "yyy-MM-dd HH:mm:ss") + "' and events.ev_createdOn <= '" + Format(dt2.AddDays(1), "yyy-MM-dd HH:mm:ss") + "' order by events.ev_id ASC ;"
        blnPeriodloaded = True
        Getevents(straccess)
        status.Text = dt1 + " <-> " + dt2
    End Sub
    Private Sub Loadevents()
        status.Text = "Huidige transacties"
        vsEvents.Rows.Count = 1
        blnPeriodloaded = False
        ' With lastid back at 0, the timer query keeps the start-of-today filter until Getevents
        ' has read at least one row.
        lastid = 0
        Dim straccess As String = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
        straccess += " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
        straccess += " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalInformation, events.ev_createdOn, events.ev_type, events.ev_zone"
        straccess += " from events where ev_createdOn >= '" + Format(Now, "yyyy-MM-dd") + " 00:00:00' "
        ' Only the first 2500 events of the day, by ev_id, are loaded here; later ones arrive
        ' through the timer, which starts after the highest id read.
        straccess += "order by events.ev_id ASC LIMIT 2500;"
        Getevents(straccess)

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If blnPeriodloaded = False Then
            '---------------only load new records if loading is done
            Dim straccess As String = "select (select concat(cu_lastname,' ',cu_firstname) from customers where customers.cu_id = events.ev_customers_id)as customer,"
            straccess += " events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card,ev_action_id,"
            straccess += " (select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription, events.ev_additionalInformation, events.ev_createdOn, events.ev_type, events.ev_zone"
            ' After the first load only the id filter applies, for example lastid 1500 gives
            ' "ev_id > 1500"; with lastid still 0 the query also limits rows to today.
            straccess += " from events where  events.ev_id > " + CStr(lastid) + If(lastid = 0, " and ev_createdOn >= '" + Format(Now, "yyyy-MM-dd") + " 00:00:00'", "") + " order by events.ev_id ASC;"
            Getevents(straccess)
            ' AddItem puts each new row at row 1, so the oldest rows are at the bottom; cutting
            ' the count from 20000 to 10000 drops the oldest half.
            If vsEvents.Rows.Count >= 20000 Then vsEvents.Rows.Count = 10000
        End If

    End Sub
    Private Sub Getevents(ByVal straccess As String)
        Dim cn As ADODB.Connection = Nothing
        Dim rs As New ADODB.Recordset
        Dim cn2 As ADODB.Connection = Nothing
        Try
            Dim id As Long
            ' Redraw is off while rows are added, and the Finally block turns it back on even if
            ' an error stops the loop.
            vsEvents.Redraw = False
            cn = mysql.open(clGlobal.ST3(159), clGlobal.ST3(160), clGlobal.ST3(161), clGlobal.ST3(162), True)

            rs.Open(straccess, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF = False Then
                ' A second connection is opened for the reservation lookups because the
                ' forward-only recordset on cn is still open while they run.
                cn2 = mysql.open("", "", "", "", True)
                Do While rs.EOF = False
                    id = 0
                    ' The leading tab leaves the first grid column empty, so the data fills the
                    ' columns after it.
                    Dim strid As String = vbTab
                    strid += rs.Fields("ev_createdOn").Value & vbTab

                    If Not IsDBNull(rs.Fields("customer").Value) Then
                        strid += rs.Fields("customer").Value
                    End If
                    strid += vbTab
                    If Not IsDBNull(rs.Fields("ev_reservations_id").Value) Then
                        ' A reservation id of 0 counts as none; id then stays 0 and is written
                        ' into the resid column that the double-click handler checks.
                        If rs.Fields("ev_reservations_id").Value <> 0 Then
                            id = CLng(rs.Fields("ev_reservations_id").Value)
                            strid += cm.GetReservationObjects(cn2, id)
                        End If
                    End If
                    strid += vbTab
                    If Not IsDBNull(rs.Fields("card").Value) Then strid += rs.Fields("card").Value
                    strid += vbTab
                    strid += rs.Fields("ev_type").Value & vbTab
                    strid += rs.Fields("ev_zone").Value & vbTab
                    strid += rs.Fields("ac_decription").Value & vbTab

                    If Not IsDBNull(rs.Fields("ev_additionalInformation").Value) Then strid += rs.Fields("ev_additionalInformation").Value
                    strid += vbTab & id

                    strid += vbTab & rs.Fields("ev_customers_id").Value
                    vsEvents.AddItem(strid, 1)
                    ' Set after each row, so after the loop it holds the id of the last record
                    ' read.
                    lastid = rs.Fields("ev_id").Value
                    rs.MoveNext()
                Loop
                mysql.Close(cn2)
            End If

            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' On an error the rows already added remain in the grid, and lastid keeps the last id
            ' read, so the next timer tick starts after it.
            MsgBox(ex.Message)
        Finally
            vsEvents.Redraw = True
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn2 IsNot Nothing Then mysql.Close(cn2)
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try

    End Sub

    Private Sub vsevents_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsEvents.DoubleClick
        ' Clicks on the fixed header row are ignored.
        If vsEvents.Row < vsEvents.Rows.Fixed Then Exit Sub
        If vsEvents.Item(vsEvents.Row, "resid") <> 0 Then
            clGlobal.Mainform.showreservation(vsEvents.Item(vsEvents.Row, "resid"))
        ElseIf vsEvents.Item(vsEvents.Row, "customerid") <> 0 Then
            ' With no reservation on the row, the customer's last reservation is opened if one
            ' exists.
            Dim resid As Long = cm.getLastReservationfromCustomer(vsEvents.Item(vsEvents.Row, "customerid"))
            Dim custid As Long = CLng(vsEvents.Item(vsEvents.Row, "customerid"))
            If resid <> 0 Then
                clGlobal.Mainform.showreservation(resid)
            Else
                ' A connection is opened only for showcustomer and closed straight after.
                Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                clGlobal.Mainform.showcustomer(cn, custid)
                mysql.Close(cn)
                '1. see last reservation of that customer
                '2. if no reservation then open detail page of customer.
            End If
        End If
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        ' This local cm is used for the export in place of the form's cm field.
        Dim cm As New clCommon
        cm.SaveExcel(vsEvents, Me.Text, "events1")

    End Sub

    Private Sub btNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNormal.Click
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor covers the reload, which clears the grid and leaves the period view so
        ' the timer adds rows again.
        Loadevents()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btloadperiod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btloadperiod.Click
        Me.Cursor = Cursors.WaitCursor
        Me.LoadPeriod()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
