' Shows and edits the access cards of one customer, joined with that customer's current
' reservations, across two databases. The first is opened with empty arguments and holds contacts,
' keys and reservations. The second is opened with four settings from clGlobal.ST3 and holds
' customers, cards, reservations and events. getKeys stores customerid and fills the vsKeys grid
' through GetCards. The add and remove buttons change only the grid, and SaveCards (the OK button)
' writes the grid back to both databases. Zone labels are turned into codes 0 to 3 in GetCards and
' back again in SaveCards, so the two mappings must stay identical.
Imports ADODB
Imports JalveRix

Public Class frmDalnorioCards

    ''' <summary>
    ''' Set this before the form loads, because Load passes it to getKeys. When it is 0, SaveCards
    ''' skips its delete of tblkeys rows by customer.
    ''' </summary>
    Public customerid As Long = 0
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Filled by GetCards from the contact row with fldindex 0 and written to the customers table
    ''' by SaveCards. If no contact row is found, these fields keep their earlier values.
    ''' </summary>
    Dim cname As String = ""
    Dim firstname As String
    Dim cm As New clCommon

    ''' <summary>
    ''' Reloads with the customerid already set, so a caller can assign customerid before showing
    ''' the form or call getKeys itself later.
    ''' </summary>
    Private Sub DalnorioCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        vsEvents.Styles.Alternate.BackColor = Color.LightGray
        getKeys(customerid)

    End Sub

    Public Sub getKeys(ByVal lcustomerid As Long)

        customerid = lcustomerid
        GetCards()
        ' Runs after GetCards because the title uses the names that GetCards loads.
        Text = "Dalnorio kaarten ==> " & Trim(firstname & " " & cname)

    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string. It escapes backslashes before quotes, so the
    ''' backslash added for a quote is not doubled: O'Brien becomes O\'Brien.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String

        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("\", "\\").Replace("'", "\'")

    End Function

    Private Sub GetCards()

        Dim cndtpx As Connection = Nothing
        Dim cnd As Connection = Nothing
        Try
            Dim success As Boolean = False

            ' Keeps only row 0, the header, so each load starts with an empty body.
            vsKeys.Rows.Count = 1

            cndtpx = mysql.open("", "", "", "", True)

            Dim strsql As String = "select fldname,fldfirstname1 from tblcustomercontacts where fldcustomerid = " & customerid & " and fldindex = 0;"

            Dim rstpx As New Recordset
            rstpx.Open(strsql, cndtpx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            If rstpx.EOF = False Then
                cname = rstpx.Fields("fldname").Value
                firstname = rstpx.Fields("fldfirstname1").Value
                success = True
            End If
            rstpx.Close()

            ' The cards and customers tables are read through this second connection. The tblkeys
            ' join further down still uses cndtpx.
            cnd = mysql.open(clGlobal.ST3(159), clGlobal.ST3(160), clGlobal.ST3(161), clGlobal.ST3(162), True)

            Dim rst2 As New Recordset
            rst2.Open("select cu_zone1,cu_zone2,cu_zone3 from customers where cu_id = " & customerid & " ;", cnd, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            ' When the customer has no record in the customers table, each zone combo gets index
            ' 1. Otherwise the stored zone value is used directly as the index, and SaveCards
            ' writes SelectedIndex back unchanged.
            If rst2.EOF = True Then
                ' Geen zone gevonden voor deze klant !
                cbzone1.SelectedIndex = 1
                cbzone2.SelectedIndex = 1
                cbzone3.SelectedIndex = 1
            Else
                ' default max toegang levels
                Dim zone1 As Integer = rst2.Fields("cu_zone1").Value
                Dim zone2 As Integer = rst2.Fields("cu_zone2").Value
                Dim zone3 As Integer = rst2.Fields("cu_zone3").Value
                cbzone1.SelectedIndex = zone1
                cbzone2.SelectedIndex = zone2
                cbzone3.SelectedIndex = zone3


            End If
            rst2.Close()
            vsKeys.Redraw = False

            ' The filter on tblreservation columns is part of the join, so a card with no current
            ' reservation still gets one row, with empty reservation cells. The cutoff is now
            ' minus one day: at 14:00, reservations ending after 14:00 yesterday still count.
            ' Every card of the guest is paired with every such reservation. Ordering by fldkey
            ' keeps a card's rows adjacent, and SaveCards depends on that.
            strsql = "select tblkeys.fldkey,tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate,tblkeys.fldextra1 from tblkeys " & _
                     "left join tblreservation on tblkeys.fldcustomerid = tblreservation.fldcustomer and " & _
                     "tblreservation.flddeleted = 0 and " & _
                     "tblreservation.fldenddate > '" & Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss") & "' " & _
                     "where tblkeys.fldcustomerid = " & customerid & " " & _
                     "order by tblkeys.fldkey,tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldreservationid;"


            Dim rst As New Recordset
            Dim cnt As Integer = 0 ' aantal ogehaalde
            ' One result row per card and current reservation pair. For each row, the card's
            ' settings are looked up by card number in the second database.
            rst.Open(strsql, cndtpx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)

            Do While rst.EOF = False
                Dim sql As String = "select cd_superKey,cd_neutral,cd_noAntiPassBack,cd_active,cd_zone,cd_zoneinfo,cd_status,cd_lastChangeOn from cards where cd_card = '" & SqlText(rst.Fields("fldkey").Value) & "';"
                Dim rst2k As New Recordset
                ' cnt is the grid row index. Rows start at 1 because row 0 is the header, so
                ' Rows.Count is kept at cnt + 1.
                cnt += 1
                vsKeys.Rows.Count = cnt + 1
                vsKeys.Item(cnt, "card") = rst.Fields("fldkey").Value
                rst2k.Open(sql, cnd, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                If rst2k.EOF = False Then
                    ' vinden max toegang niveaus
                    vsKeys.Item(cnt, "neutral") = IIf(rst2k.Fields("cd_neutral").Value = 0, False, True)
                    ' Shown inverted: cd_noAntiPassBack = 0 gives a ticked antipassback box.
                    ' SaveCards writes "0" when the box is ticked.
                    vsKeys.Item(cnt, "antipassback") = IIf(rst2k.Fields("cd_noAntiPassBack").Value = 0, True, False)
                    vsKeys.Item(cnt, "active") = IIf(rst2k.Fields("cd_active").Value = 0, False, True)
                    vsKeys.Item(cnt, "superkey") = IIf(rst2k.Fields("cd_superKey").Value = 0, False, True)
                    Dim zone As Object = rst2k.Fields("cd_zone").Value
                    ' Codes 0 to 3 become labels. Any other value leaves the cell as it is, and
                    ' SaveCards later reads an unknown label as 0.
                    If zone = 0 Then : vsKeys.Item(cnt, "zone") = "Geen"
                    ElseIf zone = 1 Then : vsKeys.Item(cnt, "zone") = "Camping"
                    ElseIf zone = 2 Then : vsKeys.Item(cnt, "zone") = "Parking"
                    ElseIf zone = 3 Then : vsKeys.Item(cnt, "zone") = "Camping en Parking"

                    End If
                    zone = rst2k.Fields("cd_zoneinfo").Value
                    If zone = 0 Then : vsKeys.Item(cnt, "zoneinfo") = "Geen"
                    ElseIf zone = 1 Then : vsKeys.Item(cnt, "zoneinfo") = "Camping"
                    ElseIf zone = 2 Then : vsKeys.Item(cnt, "zoneinfo") = "Parking"
                    ElseIf zone = 3 Then : vsKeys.Item(cnt, "zoneinfo") = "Camping en Parking"

                    End If
                    ' The current status is shown with the same labels, but SaveCards never writes
                    ' it back.
                    Dim status As Object = rst2k.Fields("cd_status").Value
                    If status = 0 Then : vsKeys.Item(cnt, "current") = "Geen"
                    ElseIf status = 1 Then : vsKeys.Item(cnt, "current") = "Camping"
                    ElseIf status = 2 Then : vsKeys.Item(cnt, "current") = "Parking"
                    ElseIf status = 3 Then : vsKeys.Item(cnt, "current") = "Camping en Parking"

                    End If
                    vsKeys.Item(cnt, "change") = rst2k.Fields("cd_lastChangeOn").Value
                    vsKeys.Item(cnt, "from") = rst.Fields("fldbegindate").Value
                    vsKeys.Item(cnt, "till") = rst.Fields("fldenddate").Value
                    vsKeys.Item(cnt, "resid") = rst.Fields("fldreservationid").Value
                    vsKeys.Item(cnt, "extra") = rst.Fields("fldextra1").Value
                Else
                    ' A card number that is missing from the cards table gets everything off and
                    ' "Geen", with the current time as change date. Its reservation columns are
                    ' still filled from the join.
                    vsKeys.Item(cnt, "neutral") = False
                    vsKeys.Item(cnt, "antipassback") = False
                    vsKeys.Item(cnt, "active") = False
                    vsKeys.Item(cnt, "superkey") = False
                    vsKeys.Item(cnt, "zone") = "Geen"

                    vsKeys.Item(cnt, "zoneinfo") = "Geen"
                    vsKeys.Item(cnt, "current") = "Geen"

                    vsKeys.Item(cnt, "change") = Now
                    vsKeys.Item(cnt, "from") = rst.Fields("fldbegindate").Value
                    vsKeys.Item(cnt, "till") = rst.Fields("fldenddate").Value
                    vsKeys.Item(cnt, "resid") = rst.Fields("fldreservationid").Value
                    vsKeys.Item(cnt, "extra") = rst.Fields("fldextra1").Value

                End If

                rst2k.Close()
                rst.MoveNext()
            Loop
            rst.Close()
            mysql.Close(cndtpx)
            mysql.Close(cnd)

        Catch ex As Exception
            ' On an error, the rows loaded so far stay in the grid. The Finally block below still
            ' closes any opened connection and turns redraw back on.
            MessageBox.Show(ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cndtpx IsNot Nothing Then mysql.Close(cndtpx)
            If cnd IsNot Nothing Then mysql.Close(cnd)
            vsKeys.AutoSizeCols()

            vsKeys.Redraw = True
        End Try

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click

        Me.Close()

    End Sub

    Private Sub btDeleteCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemoveCard.Click

        Try
            ' All rows with the selected card number are removed, one for each of its
            ' reservations. Going from the last row up keeps rows not yet checked from shifting.
            ' An empty cell makes cardnummer Nothing, and the exception this throws is caught with
            ' no message. Nothing is written until SaveCards runs.
            Dim cardnummer As String = vsKeys.Item(vsKeys.Row, "card")
            If cardnummer.Length > 0 Then
                Dim rij As Integer = 1

                For rij = vsKeys.Rows.Count - 1 To 1 Step -1
                    If vsKeys.Item(rij, "card") = cardnummer Then
                        vsKeys.Rows.Remove(rij)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btAddCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddCard.Click

        Try
            ' InputBox returns an empty string on Cancel, so nothing is added.
            Dim card As String = InputBox("kaart", "Geef kaartnummer : ")
            If card.Length > 0 Then

                vsKeys.Redraw = False

                Dim cnd As Connection = mysql.open("", "", "", "", True)

                ' One grid row is made for each reservation of the customer that is not deleted
                ' and ends after now minus one day, the same cutoff GetCards uses. If there is no
                ' such reservation, the loop never runs and the card is not added at all.
                Dim strsql As String = "select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate from tblreservation " & _
                                        "where tblreservation.fldcustomer = " & customerid & " and tblreservation.flddeleted = 0 and " & _
                                        "tblreservation.fldenddate > '" & Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss") & "' " & _
                                        "order by tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldreservationid;"

                Dim rst As New Recordset
                Dim cnt As Integer = 0 ' aantal ogehaalde
                rst.Open(strsql, cnd, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)

                Do While rst.EOF = False

                    ' New rows go at the end, so a card's rows stay adjacent, as SaveCards
                    ' requires. Defaults are neutral, anti-passback and active on, superkey off,
                    ' zone 3 ("Camping en Parking"). The extra column is left empty.
                    vsKeys.Rows.Count += 1
                    cnt = vsKeys.Rows.Count - 1
                    vsKeys.Item(cnt, "card") = card
                    vsKeys.Item(cnt, "neutral") = True
                    vsKeys.Item(cnt, "antipassback") = True
                    vsKeys.Item(cnt, "active") = True
                    vsKeys.Item(cnt, "superkey") = False
                    vsKeys.Item(cnt, "zone") = "Camping en Parking"
                    vsKeys.Item(cnt, "zoneinfo") = "Camping en Parking"
                    vsKeys.Item(cnt, "current") = "Geen"
                    vsKeys.Item(cnt, "change") = Now
                    vsKeys.Item(cnt, "from") = rst.Fields("fldbegindate").Value
                    vsKeys.Item(cnt, "till") = rst.Fields("fldenddate").Value
                    vsKeys.Item(cnt, "resid") = rst.Fields("fldreservationid").Value
                    rst.MoveNext()
                Loop
                rst.Close()
                mysql.Close(cnd)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            vsKeys.Redraw = True

        End Try

    End Sub
    ''' <summary>
    ''' Writes the grid to both databases in order: keys first, then the customer, the card settings
    ''' and the reservations. Rows of one card must be adjacent. A card that appears again after
    ''' another card has its delete and replace run a second time.
    ''' </summary>
    Public Sub SaveCards()

        Dim cnd As Connection = Nothing
        Dim cndparksystem As Connection = Nothing
        Try
            cnd = mysql.open("", "", "", "", True)

            Dim strsql As String = "delete from tblkeys where fldcustomerid = " & customerid & ";"

            If customerid <> 0 Then
                cnd.Execute(strsql)
                mysql.addErrTransaction(cnd, "DELETE KEY => dalnoriocards.savecards", strsql)

            End If

            Dim card As String = ""
            Dim rij As Integer = 0
            ' A row counts as a new card when its number differs from the previous row. Only a
            ' card's first row decides its tblkeys entry and its extra value.
            For rij = 1 To vsKeys.Rows.Count - 1
                If vsKeys.Item(rij, "card") <> card Then
                    card = vsKeys.Item(rij, "card")
                    Dim extra As String = vsKeys.Item(rij, "extra")

                    ' Deletes the card for any customer before the replace, so a card number moves
                    ' to this customer. fldindex is the grid row of the card's first row: cards
                    ' starting on rows 1 and 3 get 1 and 3.
                    strsql = "delete from tblkeys where fldkey = '" & SqlText(card) & "';"
                    cnd.Execute(strsql)
                    mysql.addErrTransaction(cnd, "DELETE KEY => dalnoriocards.savecards", strsql)

                    cnd.Execute("replace into tblkeys (fldkey,fldcustomerid,fldindex,fldextra1)values('" & SqlText(card) & "'," & customerid & "," & rij & ",'" & SqlText(extra) & "');")
                End If
            Next
            ' The first connection is closed before the second one is opened. Only one of the two
            ' is open at a time here.
            mysql.Close(cnd)

            cndparksystem = mysql.open(clGlobal.ST3(159), clGlobal.ST3(160), clGlobal.ST3(161), clGlobal.ST3(162), True)
            ' Writes the names loaded by GetCards and the three combo indexes as zone codes,
            ' always with record status '0'.
            strsql = "replace into customers (cu_id,cu_firstname,cu_lastname,cu_zone1,cu_zone2,cu_zone3,cu_recordstatus)values(" & _
                      customerid & ",'" & SqlText(firstname) & "','" & cname.Replace("\", "\\").Replace("'", "\'") & "'," & _
                      cbzone1.SelectedIndex & "," & cbzone2.SelectedIndex & "," & cbzone3.SelectedIndex & _
                      ",'0');"
            cndparksystem.Execute(strsql)
            ' First detaches every card from this customer. The loop below reattaches only the
            ' cards still in the grid, so removed cards end up with cd_customers_id 0.
            strsql = "update cards set cd_customers_id = 0 where cd_customers_id = " & customerid & ";"
            cndparksystem.Execute(strsql)

            ' All reservations of the customer are marked 'd' and then deleted. The loop recreates
            ' only those that still appear in the grid.
            strsql = "update reservations set res_recordstatus = 'd' where res_customers_id = " & customerid & ";"
            cndparksystem.Execute(strsql)


            card = ""
            cndparksystem.Execute("delete from reservations where res_customers_id = " & customerid & ";")

            For rij = 1 To vsKeys.Rows.Count - 1
                If vsKeys.Item(rij, "card") <> card Then
                    card = vsKeys.Item(rij, "card")
                    ' This is an update and not an insert. A card number with no row in cards
                    ' changes nothing here, though it was still written to tblkeys.
                    strsql = "update cards set cd_customers_id = " & customerid & " "

                    strsql += ",cd_neutral = '" & (IIf(vsKeys.Item(rij, "neutral"), "1", "0")) & "' "
                    ' Written inverted, to match how GetCards reads cd_noAntiPassBack.
                    strsql += ",cd_noAntiPassBack = '" & (IIf(vsKeys.Item(rij, "antipassback"), "0", "1")) & "' "
                    strsql += ",cd_active = '" & (IIf(vsKeys.Item(rij, "active"), "1", "0")) & "' "
                    strsql += ",cd_superKey = '" & (IIf(vsKeys.Item(rij, "superkey"), "1", "0")) & "'"

                    Dim zone As Integer = 0
                    ' Any label other than the three known ones becomes code 0. The same holds for
                    ' zoneinfo.
                    If vsKeys.Item(rij, "zone") = "Camping" Then
                        zone = 1
                    ElseIf vsKeys.Item(rij, "zone") = "Parking" Then
                        zone = 2
                    ElseIf vsKeys.Item(rij, "zone") = "Camping en Parking" Then
                        zone = 3
                    End If

                    strsql += ",cd_zone = " & zone & " "
                    Dim zoneinfo As Integer = 0
                    If vsKeys.Item(rij, "zoneinfo") = "Camping" Then
                        zoneinfo = 1
                    ElseIf vsKeys.Item(rij, "zoneinfo") = "Parking" Then
                        zoneinfo = 2
                    ElseIf vsKeys.Item(rij, "zoneinfo") = "Camping en Parking" Then
                        zoneinfo = 3
                    End If
                    strsql += ",cd_zoneinfo = " & zoneinfo & " "
                    strsql += ",cd_recordstatus = '0' "

                    strsql += " where cd_card = '" & SqlText(card) & "';"
                    cndparksystem.Execute(strsql)

                End If
                ' This runs for every row with a reservation, not only a card's first row. Two
                ' cards sharing reservation 17 give two rows but one record, because the second
                ' replace overwrites the first.
                If "" & vsKeys.Item(rij, "resid") <> "" Then
                    strsql = "replace into reservations (res_id,res_customers_id,res_startDate,res_endDate,res_recordstatus)values("
                    ' resid goes into the SQL as a number without quotes. The dates come from the
                    ' grid and are written in the same yyyy-MM-dd HH:mm:ss format used for the
                    ' cutoff.
                    strsql += vsKeys.Item(rij, "resid") & "," & customerid & ",'" & Format(vsKeys.Item(rij, "from"), "yyyy-MM-dd HH:mm:ss") & "','" & Format(vsKeys.Item(rij, "till"), "yyyy-MM-dd HH:mm:ss") & "','0');"
                    cndparksystem.Execute(strsql)
                End If

            Next
            mysql.Close(cndparksystem)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If cnd IsNot Nothing Then mysql.Close(cnd)
            If cndparksystem IsNot Nothing Then mysql.Close(cndparksystem)
        End Try

    End Sub

    ''' <summary>
    ''' SaveCards shows its own error message, and the form closes whether or not the save worked.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click

        SaveCards()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads the newest lQTY events of the customer, by descending ev_id. The card number is looked
    ''' up from cards by hex code, and the action text from actions.
    ''' </summary>
    Private Sub GetEvents(Optional ByVal lQTY As Integer = 100)

        Try
            vsEvents.Redraw = False

            vsEvents.Rows.Count = 1
            Dim cndparksystem As Connection = mysql.open(clGlobal.ST3(159), clGlobal.ST3(160), clGlobal.ST3(161), clGlobal.ST3(162), True)
            Dim strsql As String = "select events.ev_id,events.ev_customers_id,events.ev_reservations_id,(select cd_card from cards where cards.cd_cardHEX = events.ev_cardHex) as card," & _
                                    "events.ev_action_id,(select ac_description from actions where actions.ac_id = events.ev_action_id) as ac_decription," & _
                                    "events.ev_additionalinformation,events.ev_createdOn,events.ev_type,events.ev_zone from events" & _
                                    " where ev_customers_id = " & customerid & " order by ev_id DESC LIMIT " & lQTY & ";"
            Dim rst As New Recordset
            rst.Open(strsql, cndparksystem, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            Dim rij As Integer = 1
            Do While rst.EOF = False
                ' The grid grows before each write. Because row 0 is the header, the new row
                ' always has index rij.
                vsEvents.Rows.Count += 1
                vsEvents.Item(rij, "created") = rst.Fields("ev_createdOn").Value
                vsEvents.Item(rij, "code") = rst.Fields("card").Value
                vsEvents.Item(rij, "type") = rst.Fields("ev_type").Value
                vsEvents.Item(rij, "zone") = rst.Fields("ev_zone").Value
                vsEvents.Item(rij, "event") = rst.Fields("ac_decription").Value
                vsEvents.Item(rij, "info") = rst.Fields("ev_additionalinformation").Value
                rst.MoveNext()
                rij += 1
            Loop
            rst.Close()
            mysql.Close(cndparksystem)

        Catch ex As Exception
            ' On an error, the events loaded so far stay visible.
            MessageBox.Show(ex.Message, "FOUT", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            vsEvents.AutoSizeCols()
            vsEvents.Redraw = True

        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The timer is turned off before loading, so each time Timer1 is enabled, one tick gives a
        ' single load of 100 events.
        Timer1.Enabled = False
        GetEvents(100)

    End Sub

    Private Sub cbzone1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbzone1.DropDown
        ' The list is filled when it opens. Since SelectedIndex serves as the zone code in
        ' GetCards and SaveCards, the item order GetCombo gives must line up with those codes.
        cm.GetCombo(sender, 0, 0)

    End Sub

    Private Sub cbzone2_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbzone2.DropDown
        cm.GetCombo(sender, 0, 0)

    End Sub

    Private Sub cbzone3_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbzone3.DropDown
        cm.GetCombo(sender, 0, 0)

    End Sub

    Private Sub vsKeys_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsKeys.AfterEdit

        ' Columns are resized after each edit, because a new value may be wider than the current
        ' column.
        vsKeys.AutoSizeCols()

    End Sub

End Class
