' Fills five owner-drawn list boxes on the main form's message board with reservations read
' through ADODB queries against the open connection the caller passes in. Each row is stored as a
' ResItem holding the reservation id, a "year, number" text, the customer name, a colour and a
' font. One shared DrawItem handler paints every list in that colour and font, and one shared
' double-click handler opens the selected reservation. The menu handlers open listing forms as MDI
' children of clGlobal.Mainform. The MBR menu items write their checked state into My.Settings,
' and GetReservationsToCheck reads the MBR1 to MBR4 settings on its next call to decide which
' query blocks run.
Imports ADODB

Imports JalveRix
Imports JalveRix.clMain
Imports JalveRix.clGlobal

Imports JalveRix.clFileIt
Imports JalveRix.clLanguage
Imports JalveRix.clProcessReservationOption
Imports JalveRix.clLogin

Imports System.Data.OleDb


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "MESSAGE"

    ''' <summary>
    ''' Four optional blocks each append to one list, which is cleared only once here, so a
    ''' reservation matching several blocks is listed once per block. The text colour is the only
    ''' sign of which block added a row. A failed query goes to the caller and
    ''' leaves the list partly filled.
    ''' </summary>
    Private Sub GetReservationsToCheck(ByVal dbconn As ADODB.Connection)

        ' Layout is suspended while up to four blocks append rows, and the Finally below resumes
        ' it whether or not a query fails.
        lstReservationToCheck.SuspendLayout()

        Dim rs As ADODB.Recordset = Nothing
        Dim sql As String

        ' There is no Catch, so an exception thrown by any block passes to the caller after the
        ' Finally has run.
        Try
        lstReservationToCheck.Items.Clear()
        If My.Settings.MBR1 Then


            ' First block (blue) lists live reservations whose check date is today or earlier,
            ' falls before the begin date, and whose stay begins after today. For example, if
            ' today is 2024-03-10, a check date of 2024-03-05 and a begin date of 2024-04-01
            ' qualify. Dates are compared as yyyy-MM-dd literals, and the name comes from the
            ' contact with fldindex 0.
            sql = " SELECT fldreservationid, fldyear, fldresnr," & _
                    "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name " & _
                    "from tblreservation " & _
                    "where flddeleted = 0 and fldcheckdate <= '" & Format(Now.Date, "yyyy-MM-dd") & "' and fldcheckdate < fldbegindate and fldbegindate > '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & _
                    "ORDER BY fldbegindate;"

            ' Each block creates a new forward-only, read-only recordset in the same variable, so
            ' only the latest one is seen by the Finally.
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                lstReservationToCheck.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, Color.Blue, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                rs.MoveNext()
            End While
            rs.Close()
        End If

        If My.Settings.MBR2 Then

            ' Second block (green) lists reservations that ended before today and whose fldstatus
            ' is not 6.
            sql = " SELECT fldreservationid, fldyear, fldresnr," & _
                        "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name " & _
                        "from tblreservation " & _
                        "where flddeleted = 0 and fldenddate < '" & Format(Now.Date, "yyyy-MM-dd") & "' and fldstatus <> " & 6 & " AND fldcustomer <> 0 ORDER BY fldbegindate;"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' A NULL name, when no contact with fldindex 0 exists, becomes an empty string
                ' instead of being passed to ResItem.
                lstReservationToCheck.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, IIf(IsDBNull(rs.Fields("name").Value) = True, "", rs.Fields("name").Value), Color.Green, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                rs.MoveNext()
            End While
            rs.Close()
        End If

        If My.Settings.MBR3 Then
            ' Third block (red) lists ended reservations whose products total
            ' fldqty*fldnights*fldsum is non-zero. A reservation with no product rows gives a NULL
            ' sum, and NULL <> 0 is not true in SQL, so it is left out.
            sql = " SELECT fldreservationid, fldyear,fldresnr," & _
                    "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name " & _
                    "from tblreservation " & _
                    "where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 AND tblreservation.fldenddate < '" & Format(Now.Date, "yyyy-MM-dd") & "' and (select sum(fldqty*fldnights*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid) <> 0 ORDER BY fldbegindate;"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' Rows with no name are skipped here, unlike the second block, which keeps them
                ' with an empty name.
                If IsDBNull(rs.Fields("name").Value) = False Then
                    lstReservationToCheck.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, Color.Red, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                End If
                rs.MoveNext()
            End While
            rs.Close()
        End If

        If My.Settings.MBR4 Then

            ' Fourth block (violet) applies the same pattern to guarantees: it keeps ended
            ' reservations whose sum of fldqty*fldprice is non-zero, and it skips rows with no
            ' name.
            sql = " SELECT fldreservationid, fldyear,fldresnr," & _
                          "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name " & _
                         "from tblreservation " & _
                         "where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 ANd tblreservation.fldenddate < '" & Format(Now.Date, "yyyy-MM-dd") & "' and (select sum(fldqty*fldprice) from tblguarantees where tblguarantees.fldreservationid = tblreservation.fldreservationid) <> 0 ORDER BY fldbegindate;"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                If IsDBNull(rs.Fields("name").Value) = False Then
                    lstReservationToCheck.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, Color.Violet, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                End If
                rs.MoveNext()
            End While
            rs.Close()
        End If

        Finally
            lstReservationToCheck.ResumeLayout()
            ' Closes the recordset left open when a query or read threw. On the normal path the
            ' block's own Close has already run, so its state is closed and it is not closed
            ' twice.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Lists reservations with fldstatus 0 whose begin date is now or later, coloured by how many
    ''' days ago they were made. The list is sorted by that age first and then by name.
    ''' </summary>
    Private Sub getOptionalReservations(ByVal dbconn As ADODB.Connection)
        Dim rs As Recordset
        Dim sql As String
        Dim sColor As Color

        Try


            ' The LEFT JOIN keeps a reservation even when no contact with fldindex 0 exists. In
            ' that case name comes back NULL. qty is the number of whole days from fldmakedate to
            ' now.
            sql = "SELECT " & _
                    "tblreservation.fldreservationid," & _
                    "tblreservation.fldyear, " & _
                    "tblreservation.fldresnr, " & _
                    "trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name, " & _
                    "datediff(now(),fldmakedate)as qty " & _
                 "from tblreservation " & _
                 "LEFT JOIN tblcustomercontacts ON tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 " & _
                 "where tblreservation.flddeleted = 0 and fldcustomer <> 0 and fldstatus = 0 and fldbegindate >= now() order by qty,fldname,fldfirstname1;"

            lstOptions.Items.Clear()
            rs = New Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' Gray is overwritten by every branch of the Select below, including Case Else.
                sColor = Color.Gray


                ' The age is sorted into bands: under 8 days is black, 8 to 14 is blue, 15 to 21
                ' is green, and 22 or more is red. For example, a reservation made 10 days ago
                ' fails Is < 8 and matches Is < 15, so it is blue.
                Select Case rs.Fields("qty").Value
                    Case Is < 8
                        sColor = Color.Black
                    Case Is < 15
                        sColor = Color.Blue
                    Case Is < 22
                        sColor = Color.Green
                    Case Else
                        sColor = Color.Red
                End Select

                lstOptions.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, sColor, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            ' Failures go to mysql.Errorhandler with the message and the full exception text. The
            ' list keeps whatever rows were added before the error.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try


    End Sub

    ''' <summary>
    ''' Fills lblinfo with reservations that begin now or later and whose first pay date has passed,
    ''' when the amount paid is below fldpayterm. The rows are ordered with the longest-overdue
    ''' first.
    ''' </summary>
    Private Sub getReservationPayterm(ByVal dbconn As ADODB.Connection)
        Dim rs As Recordset
        Dim sql As String
        Dim Amount As Double
        Dim sColor As Color

        Try


            ' payed is the total of tblinvoicepayment rows for the reservation, and it is NULL
            ' when there are none. qty is the number of days since fldpaydate1.
            sql = "SELECT " & _
                    "tblreservation.fldreservationid, " & _
                    "tblreservation.fldyear, " & _
                    "tblreservation.fldresnr, " & _
                    "trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name, " & _
                    "fldpayterm, " & _
                    "(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldreservationid = tblreservation.fldreservationid)as payed, " & _
                    "datediff(now(),fldpaydate1)as qty " & _
                 " from tblreservation " & _
                 "LEFT JOIN tblcustomercontacts ON tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 " & _
                 "where tblreservation.flddeleted = 0 and fldcustomer <> 0 and fldpayterm <> 0 and fldbegindate >= now() and fldpaydate1 < now() order by qty desc ;"

            lblinfo.Items.Clear()
            rs = New Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' With no payments the row stays red and Amount stays 0. With any payment total
                ' the row turns green. For example, payed 300 against a fldpayterm of 500 is
                ' listed green, payed 500 is not listed, and no payment at all is listed red.
                sColor = Color.Red
                Amount = 0
                If Not IsDBNull(rs.Fields("payed").Value) Then
                    Amount = rs.Fields("payed").Value
                    sColor = Color.Green
                End If
                ' Only underpaid reservations are added. A payment total equal to or above
                ' fldpayterm hides the row.
                If Amount < rs.Fields("fldpayterm").Value Then
                    lblinfo.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, sColor, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), False))
                End If
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try


    End Sub


    ''' <summary>
    ''' Lists today's arrivals by default, or today's departures when lArrivals is False, coloured
    ''' by fldinout: 1 is green, 2 is red and any other value is black.
    ''' </summary>
    Private Sub GetArrDep(ByVal dbconn As ADODB.Connection, Optional ByVal lArrivals As Boolean = True)
        Dim rs As Recordset
        Dim sql As String
        Dim lstDate As ListBox
        Dim sColor As Color


        Try


            ' The base query has no WHERE, so the date condition added below must come before the
            ' " and ..." fragment appended afterwards.
            sql = " SELECT  " & _
                  "tblreservation.fldreservationid, " & _
                  "tblreservation.fldyear,tblreservation.fldresnr, " & _
                                      "trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name, " & _
                                      "fldinout " & _
                   "from tblreservation " & _
                   "LEFT JOIN tblcustomercontacts ON tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 "

            ' Arrivals go into btMessageBoard. The Else branch switches the target to
            ' lstDepartures, so only the chosen list is cleared and refilled.
            lstDate = Me.btMessageBoard
            If lArrivals Then
                sql = sql & " where fldbegindate= '" & Format(Now.Date, "yyyy-MM-dd") & "'"
            Else
                sql = sql & " where fldenddate = '" & Format(Now.Date, "yyyy-MM-dd") & "'"
                lstDate = Me.lstDepartures
            End If
            lstDate.Items.Clear()
            ' Only live reservations with a customer are kept, sorted by surname and then first
            ' name.
            sql = sql & " and tblreservation.flddeleted = 0 AND fldcustomer <> 0 ORDER BY fldname, fldfirstname1 ASC;"


            rs = New Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                sColor = Color.Black

                Select Case rs.Fields("fldinout").Value
                    Case Is = 1
                        sColor = Color.Green
                    Case Is = 2
                        sColor = Color.Red
                End Select

                ' These rows pass True as the last ResItem argument, where the other lists pass
                ' False.
                lstDate.Items.Add(New ResItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, rs.Fields("name").Value, sColor, New System.Drawing.Font("Ms Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), True))
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try


    End Sub

    ''' <summary>
    ''' One handler serves all five lists. sender is read late-bound, so every list it handles must
    ''' expose SelectedItem holding a ResItem.
    ''' </summary>
    Private Sub MessageShowReservation_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstReservationToCheck.DoubleClick, lstDepartures.DoubleClick, btMessageBoard.DoubleClick, lblinfo.DoubleClick, lstOptions.DoubleClick

        Try
            Dim Reservation As ResItem

            Reservation = CType(sender.selecteditem, ResItem)

            ' A double-click with nothing selected does nothing. Otherwise the reservation opens
            ' and the message panel is narrowed to 10 pixels.
            If IsNothing(Reservation) = False Then
                ShowReservation(Reservation.Reservationid)
                pnMessage.Width = 10
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Shared owner-draw handler for the five lists. It relies on each item exposing _Color, _font
    ''' and ToString, which the ResItem rows supply.
    ''' </summary>
    Private Sub MessageListing_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstReservationToCheck.DrawItem, lstDepartures.DrawItem, btMessageBoard.DrawItem, lblinfo.DrawItem, lstOptions.DrawItem
        ' Background and focus are painted before the index check, so an empty list, which raises
        ' DrawItem with Index -1, still gets its background cleared.
        e.DrawBackground()
        e.DrawFocusRectangle()

        If e.Index < 0 Then Exit Sub

        ' The brush is created per item from that item's colour and disposed by Using once the
        ' text is drawn.
        Using myBrush As New System.Drawing.SolidBrush(CType(sender.items(e.Index)._Color, System.Drawing.Color))

        ' Text is drawn at the item's top-left corner, and the font is the one the item carries
        ' rather than the list's own font.
        e.Graphics.DrawString(sender.items(e.Index).ToString(), CType(sender.items(e.Index)._font, System.Drawing.Font), myBrush, e.Bounds.Left, e.Bounds.Top)
        End Using
    End Sub

#End Region


    ''' <summary>
    ''' Each menu handler below creates a new listing form, parents it to clGlobal.Mainform, and
    ''' shows it. Errors go to mysql.Errorhandler.
    ''' </summary>
    Private Sub ListReserveringenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListReserveringenToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmlistingReservation
            frmResList = New ZenneRo.frmlistingReservation
            frmResList.MdiParent = clGlobal.Mainform
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub AankomersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AankomersToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmListingReservationSmall
            frmResList = New ZenneRo.frmListingReservationSmall
            frmResList.MdiParent = clGlobal.Mainform
            ' TypeList is set before Show so the form opens in arrivals mode.
            frmResList.TypeList = Global.ZenneRo.frmListingReservationSmall.enTypeList.Arrivals
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub VertrekkersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VertrekkersToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmListingReservationSmall
            frmResList = New ZenneRo.frmListingReservationSmall
            frmResList.MdiParent = clGlobal.Mainform
            ' The same form as the arrivals menu, but opened in departures mode.
            frmResList.TypeList = Global.ZenneRo.frmListingReservationSmall.enTypeList.Departures
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub AankomersVertrekkersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AankomersVertrekkersToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmListingArrDep
            frmResList = New ZenneRo.frmListingArrDep
            frmResList.MdiParent = clGlobal.Mainform
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub ObjectOverzichtToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObjectOverzichtToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmListingObjectOverview
            frmResList = New ZenneRo.frmListingObjectOverview
            frmResList.MdiParent = clGlobal.Mainform
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each MBR handler copies the item's checked state into the matching My.Settings flag.
    ''' GetReservationsToCheck reads MBR1 to MBR4 on its next run.
    ''' </summary>
    Private Sub MBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR1.Click
        My.Settings.MBR1 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked

    End Sub

    Private Sub MBR2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR2.Click
        My.Settings.MBR2 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR3.Click
        My.Settings.MBR3 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR4.Click
        My.Settings.MBR4 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR5.Click
        My.Settings.MBR5 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR6.Click
        My.Settings.MBR6 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR7.Click
        My.Settings.MBR7 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub MBR8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBR8.Click
        My.Settings.MBR8 = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
    End Sub

    Private Sub GewijizigdeReserveringenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GewijizigdeReserveringenToolStripMenuItem.Click
        Try

            Dim frmResList As ZenneRo.frmlistingReservation
            frmResList = New ZenneRo.frmlistingReservation
            ' Typelist is set to ChangedReservations before the form is shown.
            frmResList.Typelist = Global.ZenneRo.frmlistingReservation.enTypeList.ChangedReservations
            frmResList.MdiParent = clGlobal.Mainform
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub INUITToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles INUITToolStripMenuItem.Click
        ' The in/out form opens only while LoggedOn is true. Otherwise the click is ignored.
        If LoggedOn Then
            PRINOUT()
        End If
    End Sub

    ''' <summary>
    ''' Opens a new frmInOut as an MDI child of the main form. Each call creates another instance.
    ''' </summary>
    Private Sub PRINOUT()

        Try
            Dim frmInOut As ZenneRo.frmInOut
            frmInOut = New ZenneRo.frmInOut
            frmInOut.MdiParent = clGlobal.Mainform
            frmInOut.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try

    End Sub

    Private Sub OpenstaandeRapportenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the customer listing as an MDI child of the main form. Errors go to
    ''' mysql.Errorhandler.
    ''' </summary>
    Private Sub KlantenlistingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KlantenlistingToolStripMenuItem.Click
        Try
            Dim frmResList As ZenneRo.frmListingCustomer
            frmResList = New ZenneRo.frmListingCustomer
            frmResList.MdiParent = clGlobal.Mainform
            frmResList.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

End Class
