' Shows a grid of due reminders: appointments whose start time has passed, that are flagged for a
' reminder and are neither dismissed nor deleted, with the linked customer and reservation when
' set. LoadItems fills the grid from tblschedule at load, on every timer tick and after an
' appointment is added, edited or deleted, and it minimizes the form when nothing is due.
' Selecting a row stores the linked customer and reservation ids in two fields and shows the
' matching buttons, which open those records through Mainform. Ticking the dismiss cell writes the
' flag straight back to that appointment.
Imports JalveRix.clGlobal
Public Class frmReminders

    ''' <summary>
    ''' Each handler that needs the database opens its own connection through this object and closes
    ''' it again, so no connection is held between calls.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Id of the customer linked to the selected row, or 0 when there is none. vs_AfterRowColChange
    ''' sets it, LoadItems clears it and btcustomer_Click reads it.
    ''' </summary>
    Private cCustomerid As Long = 0
    ''' <summary>
    ''' Id of the reservation linked to the selected row, or 0 when there is none. It follows the
    ''' same life cycle as cCustomerid.
    ''' </summary>
    Private cReservation As Long = 0
    Private CM As New JalveRix.clCommon


    Private Sub frmReminders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Translate()
        ' The visibility of the reservation column follows ST1(2). LoadItems still fills the
        ' column either way.
        vs.Cols("reservation").Visible = ST1(2)
        LoadItems()
    End Sub

    Sub LoadItems()
        Dim db As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try
            ' Turning redraw off keeps the grid from repainting after every cell that is filled.
            vs.Redraw = False


            db = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            ' The customer name comes only from the contact with fldindex 0.
            rs.Open(" SELECT fldid,fldstart,fldsubject,fldid,fldlinkedcustomer,fldlinkedreservation," & _
                    "(select trim(concat(fldname,' ',fldfirstname1)) " & _
                       "from tblcustomercontacts" & _
                       " WHERE tblschedule.fldlinkedcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0)" & _
                    "as customer" & _
                    " FROM tblschedule WHERE flddismiss = 0 and flddeleted = 0 and fldstart < now() AND fldreminder = 1" & _
                    " ORDER BY fldstart,fldsubject;", db)

            ' Row 0 is the header, so the grid needs one row more than there are records. For
            ' example, 3 due appointments give 4 rows, filled from row 1.
            vs.Rows.Count = rs.RecordCount + 1
            ' Row tracks the grid row for the current record, starting just below the header.
            Dim Row As Integer = 1

            While Not rs.EOF
                vs(Row, "datetime") = rs.Fields("fldstart").Value
                vs(Row, "subject") = rs.Fields("fldsubject").Value
                vs(Row, "id") = rs.Fields("fldid").Value
                ' Only a link above 0 fills the cell. An empty cell is what keeps the matching
                ' button hidden.
                If rs.Fields("fldlinkedcustomer").Value > 0 Then
                    ' The cell holds a lstItem that pairs the id with the display text, so
                    ' vs_AfterRowColChange can read the id back with GetID.
                    vs(Row, "customer") = New JalveRix.clsLibrary.lstItem(rs.Fields("fldlinkedcustomer").Value, rs.Fields("customer").Value)
                End If
                If rs.Fields("fldlinkedreservation").Value > 0 Then
                    ' The description is looked up for each record on the still-open connection,
                    ' so the connection can only be closed after the loop.
                    vs(Row, "reservation") = New JalveRix.clsLibrary.lstItem(rs.Fields("fldlinkedreservation").Value, CM.getReservationDescription(db, rs.Fields("fldlinkedreservation").Value))
                End If
                Row += 1
                rs.MoveNext()
            End While
            rs.Close()


            mysql.Close(db)

            ' A reload loses the selection, so the buttons and ids are cleared until a row is
            ' picked again.
            btcustomer.Visible = False
            btReservation.Visible = False
            cCustomerid = 0
            cReservation = 0

            ' A count of 1 means only the header is left, so nothing is due.
            If vs.Rows.Count = 1 Then
                WindowState = FormWindowState.Minimized     'Laat de form niet zien zonder events.
            Else
                WindowState = FormWindowState.Normal
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' This runs even when loading fails, so the grid is never left with redraw switched
            ' off.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If db IsNot Nothing Then mysql.Close(db)
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try

    End Sub

    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        'dismiss.
        Try
            ' The handler fires after any cell edit. Whichever column was edited, it writes the
            ' state of the row's flddismiss cell.
            If e.Row > 0 Then
                Dim ID As Long = vs(e.Row, "id")
                ' The tick is written as 1 or 0, so unticking brings the appointment back.
                Dim newdismiss As Boolean = vs(e.Row, "flddismiss")
                ' For example, a ticked cell gives newval "1", so the statement sets flddismiss =
                ' 1 for that fldid.
                Dim newval As String = "0"
                If newdismiss = True Then
                    newval = "1"
                End If
                Dim db As ADODB.Connection = mysql.open("", "", "", "", True)
                ' The grid is not reloaded here, so a dismissed row stays visible until the next
                ' LoadItems, such as the next timer tick.
                db.Execute("update tblschedule set flddismiss = " & newval & " WHERE fldid = " & ID & ";")
                mysql.Close(db)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    Private Sub vs_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        Try
            ' r1 is the top row of the new selection. The header row fails this test and leaves
            ' the buttons and ids as they were.
            If e.NewRange.r1 > 0 Then

                Dim Cust As JalveRix.clsLibrary.lstItem = vs(e.NewRange.r1, "customer")
                ' The buttons follow the selected row; a row without a link hides them and
                ' resets the stored ids.
                If Not IsNothing(Cust) Then
                    btcustomer.Visible = True
                    cCustomerid = Cust.GetID
                Else
                    btcustomer.Visible = False
                    cCustomerid = 0
                End If

                Dim Res As JalveRix.clsLibrary.lstItem = vs(e.NewRange.r1, "reservation")
                If Not IsNothing(Res) Then
                    btReservation.Visible = True
                    cReservation = Res.GetID
                Else
                    btReservation.Visible = False
                    cReservation = 0
                End If

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' The designer sets 60000 ms, so the whole list reloads once a minute.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        ' Reloading also clears the selection and hides both buttons. It restores the form from
        ' minimized once something falls due.
        LoadItems()
    End Sub


    ''' <summary>
    ''' Cancel and OK both only close the form. Nothing needs saving, because dismissals are written
    ''' as soon as they are edited.
    ''' </summary>
    Private Sub btMove_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Close()
    End Sub

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        Dim frm As New frmAppointement
        ' The list is reloaded only when the dialog returns OK, so a cancelled new appointment
        ' leaves the grid untouched.
        frm.PrepareNewItem(0, 0)
        If frm.ShowDialog() = DialogResult.OK Then LoadItems()
    End Sub

    Private Sub btOpen_Click(sender As Object, e As EventArgs) Handles btOpen.Click
        ' vs.Row is the cursor row. The dialog loads the appointment by the id stored in that row.
        If vs.Row > 0 Then
            Dim frm As New frmAppointement
            frm.LoadItem(vs(vs.Row, "id"))
            If frm.ShowDialog() = DialogResult.OK Then LoadItems()
        End If
    End Sub

    ''' <summary>
    ''' Soft delete as in the agenda; the reminder is dismissed with it.
    ''' </summary>
    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Try
            If vs.Row > 0 Then
                ' Both texts come from _TL when _ML is set, and otherwise from the built-in
                ' defaults.
                If MessageBox.Show(IIf(_ML, _TL(381), "Agenda punt verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Dim db As ADODB.Connection = mysql.open("", "", "", "", True)
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = db
                    cmd.CommandText = " UPDATE tblschedule set flddeleted = 1,flddismiss = 1,fldupdate = now() where fldid = ?;"
                    ' The id from the current row is bound to the ? placeholder as a 4-byte
                    ' integer input parameter.
                    cmd.Parameters.Append(cmd.CreateParameter("fldid", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, vs(vs.Row, "id")))
                    cmd.Execute()
                    mysql.Close(db)
                    ' The reload drops the deleted row, because LoadItems selects only rows with
                    ' flddeleted = 0.
                    LoadItems()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btcustomer_Click(sender As Object, e As EventArgs) Handles btcustomer.Click
        Try
            If cCustomerid > 0 Then
                Dim db As ADODB.Connection = mysql.open("", "", "", "", True)
                ' ShowCustomer is given an open connection, which is closed again after it
                ' returns.
                Mainform.ShowCustomer(db, cCustomerid)
                mysql.Close(db)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            If cReservation > 0 Then
                ' No connection is opened here, because ShowReservation takes only the id.
                Mainform.ShowReservation(cReservation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    Private Sub Translate()
        Try

            ' Without _ML, the designer texts stay as they are.
            If _ML Then
                Me.Text = _TL(420)
                btNew.ToolTipText = _TL(421)
                btOpen.ToolTipText = _TL(422)
                btDelete.ToolTipText = _TL(423)
                btcustomer.ToolTipText = _TL(424)
                btReservation.ToolTipText = _TL(425)

                vs.Cols("flddismiss").Caption = _TL(426)
                vs.Cols("datetime").Caption = _TL(427)
                vs.Cols("subject").Caption = _TL(428)
                vs.Cols("customer").Caption = _TL(429)
                vs.Cols("reservation").Caption = _TL(430)

                btok.Text = _TL(432)

            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try

    End Sub

End Class
