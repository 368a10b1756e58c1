' Handles what a user does on the planning grid: deleting, renewing and moving reservations,
' opening one, and starting a new reservation from a selected date range. Menu and toolbar
' handlers set the shared CurrentAction and CurrentSTEP fields, and Action then acts on a grid
' cell. A move therefore takes two calls: the first stores the reservation in MemReservation, and
' the second names the target object row. Database work uses connections from mysql.Open that are
' passed to mysql.Close once their statements have run, and AddChangesToPlanning is called after
' each change. The remaining handlers reload or scroll the grid's date window, translate labels
' and reload the planning when the section or tariff changes.
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary
Imports ZenneRo
Imports DormeRex.clsExport
Imports MelteVik.clsAgenda

Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form

#Region " Class Declaration "

    '######################################################
    'Screenmemory for menu with defined start and end date
    '######################################################

#End Region
    ''' <summary>
    ''' Runs the pending CurrentAction against the reservation in cell (lRow, lCol), which may be
    ''' Nothing for an empty cell. Move is a two-step state machine. STEP1 stores the clicked
    ''' reservation, and STEP2 uses lRow only to find the target object through vlObjectID. lngStep
    ''' records how far the code got, and it is passed with the last sSql to mysql.Errorhandler if
    ''' anything throws.
    ''' </summary>
    Private Sub Action(ByVal lRow As Integer, ByVal lCol As Integer)
        Dim sSql As String = ""
        Dim lngStep As Integer = 0
        Try
            Dim obj As OBJRES = CType(vsPlanning(lRow, lCol), OBJRES)

            If CurrentAction = Actions.Delete Then
                If Not IsNothing(obj) Then
                    ' The dialog defaults to Button2 (No), so pressing Enter does not delete. When
                    ' _ML is set, the texts come from _TL with the given index; otherwise the
                    ' Dutch literals are shown.
                    If MessageBox.Show(IIf(_ML, _TL(335), "Reservering verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        cm.DeleteReservation(obj.GetReservationid)
                        AddChangesToPlanning()
                    End If
                    ' Resets only when a reservation was clicked; clicking an empty cell keeps
                    ' Delete pending for the next click.
                    CurrentAction = Actions.NoAction
                End If
            ElseIf CurrentAction = Actions.Renew Then
                Dim dtFrom As DateTime = Now
                Dim dtTill As DateTime = Now
                ' Both dates start at Now and are filled in by Selectdates. Nothing is renewed
                ' unless a reservation was clicked and Selectdates returns True.
                If Not IsNothing(obj) AndAlso cm.Selectdates(dtFrom, dtTill) = True Then
                    Dim obr As Object
                    ' The reservation id and number are wrapped in an lstItem, the form in which
                    ' do_renewreservation takes its item.
                    obr = New lstItem(obj.GetReservationid, obj.getResnr)

                    Dim tformrenew As New frmRenewreservations
                    Dim statusfinance As String = ""
                    Dim con As ADODB.Connection = mysql.Open()
                    Try
                        ' The renewal runs on a connection opened here, and the Finally block
                        ' closes it even if the renewal throws.
                        Dim sReservations As String = tformrenew.do_renewreservation(con, obr, dtFrom, dtTill, statusfinance, True)
                    Finally
                        mysql.Close(con)
                    End Try

                    AddChangesToPlanning()
                End If
                CurrentAction = Actions.NoAction
            ElseIf CurrentAction = Actions.Move Then
                lngStep = 200
                If CurrentSTEP = cSteps.STEP1 Then
                    lngStep = 210
                    If Not IsNothing(obj) Then
                        lngStep = 220
                        If Not obj.GetFixed Then
                            lngStep = 230
                            ' Remembers the reservation across calls; STEP2 reads its object,
                            ' dates and id.
                            MemReservation = CType(vsPlanning(lRow, lCol), OBJRES)
                            CurrentSTEP = cSteps.STEP2
                        Else
                            lngStep = 240
                            ' A fixed reservation cannot be moved. If the user declines to open
                            ' it, the state stays at Move/STEP1, so another cell can be picked.
                            If MessageBox.Show(IIf(_ML, _TL(337), "Deze reservering kan niet verplaatst worden!") & vbLf & IIf(_ML, _TL(338), "Reservering openen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                Mainform.showreservation(obj.GetReservationid)
                                CurrentSTEP = cSteps.NOSTEP
                                CurrentAction = Actions.NoAction
                            End If
                        End If
                    Else
                        lngStep = 250
                        MessageBox.Show(IIf(_ML, _TL(339), "Verplaatsen geannuleerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        CurrentSTEP = cSteps.NOSTEP
                        CurrentAction = Actions.NoAction
                    End If
                ElseIf CurrentSTEP = cSteps.STEP2 Then
                    lngStep = 300
                    Dim lObjectID As Long = vlObjectID(lRow)
                    ' Picking a row of the reservation's own object falls to the warning at the
                    ' end and cancels the move.
                    If lObjectID <> MemReservation.getObject Then
                        'Check free with new startdate

                        Dim con As ADODB.Connection = mysql.Open()
                        Try
                        ' The first case: the target object is free for the whole stay of the
                        ' stored reservation, so only its own object link is changed.
                        If cm.CheckObjectFree(con, lObjectID, MemReservation.GetBegindate(), MemReservation.GetEndDate(), 0L) Then
                            lngStep = 310
                            If lObjectID <> MemReservation.getObject Then
                                'Update reservation
                                lngStep = 311
                                ' The new link is inserted before the old one is deleted, and the
                                ' section is copied from tblobjects for the target object.
                                sSql = " insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values(" & MemReservation.GetReservationid & "," & lObjectID & ",(select fldsection from tblobjects where tblobjects.fldobjectid = " & lObjectID & "));"
                                con.Execute(sSql)

                                lngStep = 312
                                sSql = "delete from tblreservationobjects where fldreservationid = " & MemReservation.GetReservationid & " and fldobjectid = " & MemReservation.getObject & ";"
                                con.Execute(sSql)

                                lngStep = 313
                                ' fldchangedate is stamped so the reservation is marked as
                                ' changed.
                                sSql = "update tblreservation set fldchangedate = now() where fldreservationid = " & MemReservation.GetReservationid & ";"
                                con.Execute(sSql)
                            End If
                        Else
                            ' The second case: the target is occupied, so a swap is attempted. The
                            ' stored reservation takes the target object, and every reservation
                            ' that overlaps it there moves to the stored reservation's old object.
                            lngStep = 330
                            Dim fCheck As Boolean = True
                            'get other reservations for the same object.
                            'Only reservations for the same object may release the object when deleted!
                            sSql = "SELECT fldreservationid,fldbegindate,fldenddate,fldpreventobject from tblreservation where tblreservation.flddeleted = 0 and tblreservation.fldbegindate <= '" & Format(MemReservation.GetEndDate, "yyyy-MM-dd") & "' AND tblreservation.fldenddate >= '" & Format(MemReservation.GetBegindate, "yyyy-MM-dd") & "' and tblreservation.fldreservationid IN (select tblreservationobjects.fldreservationid from tblreservationobjects where tblreservationobjects.fldobjectid = " & lObjectID & ");"
                            Dim rso As New ADODB.Recordset
                            rso.Open(sSql, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            Try
                            Do While Not rso.EOF
                                ' Any overlapping reservation with fldpreventobject = 1 blocks the
                                ' whole swap.
                                If rso.Fields("fldpreventobject").Value = 1 Then
                                    'reservation is set not to release the object
                                    fCheck = False
                                    Exit Do
                                End If
                                'controle beschikbaarheid grensdatum
                                If Not cm.CheckObjectFree(con, MemReservation.getObject, rso.Fields("fldbegindate").Value, rso.Fields("fldenddate").Value, MemReservation.GetReservationid) Then
                                    fCheck = False
                                    Exit Do
                                End If

                                rso.MoveNext()
                            Loop
                            lngStep = 350
                            If fCheck Then
                                'changedate nog meegeven // geen ruimte beschikbaar
                                lngStep = 351
                                ' REPLACE INTO is the MySQL statement that overwrites a row
                                ' clashing on a unique key instead of failing.
                                sSql = " replace into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values(" & MemReservation.GetReservationid & "," & lObjectID & ",(select fldsection from tblobjects where tblobjects.fldobjectid = " & lObjectID & "));"
                                con.Execute(sSql)

                                lngStep = 352
                                sSql = "delete from tblreservationobjects where fldreservationid = " & MemReservation.GetReservationid & " and fldobjectid = " & MemReservation.getObject & ";"
                                con.Execute(sSql)

                                lngStep = 353
                                sSql = "update tblreservation set fldchangedate = now() where fldreservationid = " & MemReservation.GetReservationid & ";"
                                con.Execute(sSql)

                                ' verder kijken of er nog andere reserveringen staan.
                                rso.MoveFirst()
                                Do While Not rso.EOF
                                    lngStep = 370
                                    ' Each displaced reservation gets a link to the stored
                                    ' reservation's original object, and its link to the target is
                                    ' removed.
                                    sSql = "insert into tblreservationobjects(fldreservationid,fldobjectid,fldsectionid)values(" & rso.Fields("fldreservationid").Value & "," & MemReservation.getObject & ",(select fldsection from tblobjects where tblobjects.fldobjectid = " & MemReservation.getObject & "));"
                                    con.Execute(sSql)

                                    lngStep = 372
                                    sSql = "delete from tblreservationobjects where fldreservationid = " & rso.Fields("fldreservationid").Value & " and fldobjectid = " & lObjectID & ";"
                                    con.Execute(sSql)

                                    lngStep = 373
                                    sSql = "update tblreservation set fldchangedate = now() where fldreservationid = " & rso.Fields("fldreservationid").Value & ";"
                                    con.Execute(sSql)

                                    rso.MoveNext()
                                Loop
                            End If
                            Finally
                                rso.Close()
                            End Try
                        End If
                        Finally
                            mysql.Close(con)
                        End Try
                        AddChangesToPlanning()
                    Else
                        MessageBox.Show("Verplaatsen naar hetzelfde object is niet mogelijk." & vbLf & "Verplaatsen wordt geannuleerd", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    End If
                    ' After STEP2 the move always ends, whether it succeeded, was blocked or went
                    ' to the same object.
                    CurrentAction = Actions.NoAction
                    CurrentSTEP = cSteps.NOSTEP
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, lngStep)
        End Try
    End Sub

#Region "Events"

    ''' <summary>
    ''' Only arms the action; it runs when Action is next called for a cell.
    ''' </summary>
    Private Sub ReserveringVerwijderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringVerwijderenToolStripMenuItem.Click
        CurrentAction = Actions.Delete
    End Sub

    Private Sub btCancelAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelAction.Click
        CurrentAction = Actions.NoAction
    End Sub

    ''' <summary>
    ''' Arms a two-click move starting at STEP1; nothing happens until Action is called.
    ''' </summary>
    Private Sub ReserveringVerplaatsenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringVerplaatsenToolStripMenuItem.Click
        CurrentAction = Actions.Move
        CurrentSTEP = cSteps.STEP1
    End Sub

    Private Sub vsPlanning_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsPlanning.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The context menu opens at the cursor only when ScreenMenu is set.
            If ScreenMenu Then
                ContextMenuStrip1.Show(vsPlanning, e.Location)
            End If
        End If
    End Sub

    Private Sub ContextMenuStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.MouseLeave
        ContextMenuStrip1.Close()
    End Sub

    Private Sub SluitenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SluitenToolStripMenuItem.Click
        ContextMenuStrip1.Close()
    End Sub

    ''' <summary>
    ''' Unlike the toolbar item, this runs the delete at once on the cell stored in CurrentRow and
    ''' CurrentCol.
    ''' </summary>
    Private Sub VerwijderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwijderenToolStripMenuItem.Click
        CurrentAction = Actions.Delete
        Action(CurrentRow, CurrentCol)
    End Sub

    ''' <summary>
    ''' Runs STEP1 at once on the current cell, so the next Action call performs STEP2.
    ''' </summary>
    Private Sub VerplaatsenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerplaatsenToolStripMenuItem.Click
        CurrentAction = Actions.Move
        CurrentSTEP = cSteps.STEP1
        Action(CurrentRow, CurrentCol)
    End Sub

    Private Sub OpenenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenenToolStripMenuItem.Click
        Dim obj As OBJRES = CType(vsPlanning(CurrentRow, CurrentCol), OBJRES)
        If Not IsNothing(obj) Then
            Mainform.showreservation(obj.GetReservationid)
        End If
    End Sub

    ''' <summary>
    ''' A mouse selection on the grid starts a new reservation. It must stay within one object row
    ''' and run left to right across columns whose UserData holds the dates.
    ''' </summary>
    Private Sub vsPlanning_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsPlanning.MouseUp
        Dim blnProceed As Boolean = True
        ' A selection spanning more than one row cannot map to a single object, so it is refused.
        If vsPlanning.Row <> vsPlanning.RowSel Then
            MessageBox.Show(IIf(_ML, _TL(344), "1 object selecteren voor een nieuwe reservering!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If vsPlanning.Col < vsPlanning.ColSel Then
            Dim dtFrom As DateTime = CType(vsPlanning.Cols(vsPlanning.Col).UserData, DateTime)
            Dim dtTill As DateTime = CType(vsPlanning.Cols(vsPlanning.ColSel).UserData, DateTime)

            'Controleren of er geen late vertrekker binnen de al geboekte reservering staat
            '################################################################################
            If ST1(329) = True Then
                If ST1(329) = True Then
                    ' The cell just left of the selection's first column holds the reservation
                    ' that ends before the new one, if there is one.
                    Dim ObjNewreservation As OBJRES = vsPlanning(vsPlanning.Row, vsPlanning.Col - 1)
                    If Not IsNothing(ObjNewreservation) Then
                        If ObjNewreservation.getLateDeparture Then
                            Dim con As ADODB.Connection = mysql.Open
                            Dim fInOut As Boolean = False
                            Try
                                Dim sSql01 As String = "select fldinout from tblreservation where fldreservationid = " & ObjNewreservation.GetReservationid & ";"
                                Dim RSO As New ADODB.Recordset
                                RSO.Open(sSql01, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                If Not RSO.EOF Then
                                    ' An fldinout value of 2 suppresses the late-departure
                                    ' warning. A failed query is swallowed, which leaves fInOut
                                    ' False, so the warning is shown.
                                    If RSO.Fields("fldinout").Value = 2 Then
                                        fInOut = True
                                    End If
                                End If
                                RSO.Close()
                            Catch ex As Exception

                            End Try
                            mysql.Close(con)
                            If fInOut = False Then
                                If MessageBox.Show("Voorgaande reservering is een late vertrekker." & vbLf & "Toch nieuwe reservering maken?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                                    blnProceed = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            '################################################################################

            If dtFrom < dtTill And dtFrom > Now.Date.AddDays(-7) And blnProceed Then
                Dim sReservation As New frmReservation
                ' The reservation form opens as an MDI child of Mainform and is shown before its
                ' dates are filled in.
                sReservation.MdiParent = Mainform
                sReservation.Show()
                sReservation.dtFrom.Value = dtFrom
                sReservation.dtTill.Value = dtTill

                Dim lObjectID As Long = vlObjectID(vsPlanning.Row)
                Dim sObjectname As String = ""
                Dim sSection As String = ""

                Dim con As ADODB.Connection = mysql.Open()
                Dim oData As New ADODB.Recordset
                ' The object's name and section are read so the object can be pre-listed on the
                ' new reservation.
                oData.Open(" SELECT fldsection,fldobjectname from tblobjects where fldobjectid = " & lObjectID & ";", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not oData.EOF Then
                    sObjectname = CType(oData.Fields("fldobjectname").Value, String)
                    sSection = CType(oData.Fields("fldsection").Value, String)
                End If
                oData.Close()
                mysql.Close(con)

                sReservation.lstObjects.Items.Add(New clReservationObjects(lObjectID, CType(sSection, Long), sObjectname, 0D))
            End If
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        refreshplanning()
    End Sub

    ''' <summary>
    ''' When no tariff is selected, 0 is passed as the tariff. hide_identity is handed straight on
    ''' to LoadPlanning.
    ''' </summary>
    Private Sub refreshplanning(Optional hide_identity As Boolean = False)
        Try
            Dim lstTarief As lstItem = CType(cbTarief.SelectedItem, lstItem)
            Dim lngTarief As Long = 0
            If Not IsNothing(lstTarief) Then
                lngTarief = lstTarief.GetID
            End If
            Dim lstSection As lstItem = CType(cbSections.SelectedItem, lstItem)
            LoadPlanning(CType(lstSection.GetID, Integer), lngTarief, hide_identity)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
        End Try
    End Sub

    Private Sub cbTarief_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTarief.SelectedIndexChanged
        Try
            ' The handler is ignored until blnLoaded is set, and it reloads only when both a
            ' section and a tariff are selected.
            If blnLoaded Then
                Dim lstSection As lstItem = CType(cbSections.SelectedItem, lstItem)

                Dim lngSectionID As Long = 0
                If Not IsNothing(lstSection) Then
                    lngSectionID = lstSection.GetID
                    Dim lstTarief As lstItem = CType(cbTarief.SelectedItem, lstItem)
                    If Not IsNothing(lstTarief) Then
                        Dim lngTarief As Long = lstTarief.GetID()

                        LoadPlanning(CType(lngSectionID, Integer), lngTarief)
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Focus is returned to the grid even after an error.
            vsPlanning.Focus()
        End Try
    End Sub

#End Region

    Private Sub Translate()
        Try
            ' Without _ML, the texts set in the designer are kept.
            If _ML Then
                Me.Text = _TL(303)
                ToolStripLabel1.Text = _TL(304)
                ToolStripLabel3.Text = _TL(305)
                mnbtnSelectDates.ToolTipText = _TL(310)
                mnbtnPrint.ToolTipText = _TL(312)
                mnbtnpreview.ToolTipText = _TL(313)
                btCrosshair.ToolTipText = _TL(314)
                btToolTip.ToolTipText = _TL(345)

                ToolStripSplitButton1.Text = _TL(306)
                ReserveringVerplaatsenToolStripMenuItem.Text = _TL(308)
                ReserveringVerwijderenToolStripMenuItem.Text = _TL(307)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        'go to today
        If currentDay = 0 Then
            Planningstart = Now.Date.AddDays(-10)
            PlanningStop = Now.Date.AddDays(93)
            ReloadPlanning()
        End If
        vsPlanning.LeftCol = currentDay
    End Sub

    Private Sub btGoToDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGoToDate.Click
        'Go to datepicker
        Try
            Dim dDate As DateTime = Now.Date
            If cm.SelectDate(dDate, "Geef datum:") Then
                ' A date outside the loaded window reloads the window around it, again from 10
                ' days before to 93 days after.
                If dDate < Planningstart Or dDate > PlanningStop Then
                    Planningstart = dDate.AddDays(-10)
                    PlanningStop = dDate.AddDays(93)
                    ReloadPlanning()
                End If

                ' Each day takes two grid columns after one leading column. For example, a date 10
                ' days after Planningstart gives 10 * 2 + 1 = 21 as the left column.
                Dim date_diff As Integer = DateDiff(DateInterval.Day, Planningstart, dDate) * 2 + 1
                vsPlanning.LeftCol = date_diff
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    Private Sub cboyear_DropDown(sender As Object, e As System.EventArgs) Handles cboyear.DropDown
        ' Hands the year combo itself to GetCombo each time its list drops down.
        cm.GetCombo(sender, 0, 0)
    End Sub
End Class
