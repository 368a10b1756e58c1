' Keeps the planning grid in step with the database and handles the form's grid interaction. A
' timer tick calls AddChangesToPlanning, which reads reservations changed in the last 30 seconds
' that overlap the Planningstart–PlanningStop window. It removes each one from the grid and adds
' it back unless it is flagged deleted. Mouse handlers show an HTML tooltip for the hovered
' reservation, draw optional crosshairs and open a reservation on double-click. The other handlers
' reload the grid for the selected section, change the date window, print, and save the tooltip,
' crosshair, row-height and last-section settings to the register.
Option Explicit On
Imports JalveRix
Imports Globals
Imports C1.Win.C1FlexGrid
Imports Extra
Imports VB = Microsoft.VisualBasic
Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form

    '** Form variables for the general planning
    ''' <summary>
    ''' Check database for changes added of deleted reservations
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddChangesToPlanning()
        ' Declared outside the Try so the Catch can pass the query text to the error handler.
        Dim ExtraSql As String = ""
        ' Progress marker handed to Errorhandler, so a failure report shows the last stage reached
        ' (1–3 setup, 10–13 database, 100 done).
        Dim Stape As Integer = 0
        Dim cn As ADODB.Connection = Nothing
        Dim d As ADODB.Recordset = Nothing
        Try
            Dim obj As clsLibrary.lstItem
            Dim Cols As Integer
            Dim Sectionid As Integer
            Dim GridReservationID As Long
            Dim res As clLibrary.OBJRES

            Stape = 1
            obj = cbSections.SelectedItem
            ' Runs only when the section combo holds a list item; otherwise no query is made and
            ' the grid is left as it is.
            If TypeOf obj Is clsLibrary.lstItem Then
                Stape = 2
                Sectionid = obj.GetID
                'No watch to section in form.
                Stape = 3
                Cols = 0

                ' Gives one row per reservation–object link, with the customer name taken from the
                ' contact whose fldindex is 0. The date test keeps any reservation overlapping the
                ' window, so one that starts before Planningstart and ends inside the window still
                ' matches.
                ExtraSql = " SELECT tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldtoid,tblreservation.fldchangedate," & _
                            "tblreservation.flddeleted,tblreservation.fldreservationid,tblreservation.fldstatus,tblreservation.fldpreventobject, " & _
                            "tblreservation.fldlatedeparture,tblreservation.fldadults,tblreservation.fldchild1,tblreservation.fldchild2, " & _
                            "tblreservation.fldcustomer, (SELECT trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer= tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0) as name, " & _
                            "tblreservationobjects.fldobjectid from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid where " & _
                            " tblreservation.fldtype <> " & CStr(8) & " AND tblreservation.fldbegindate <='" & Format(PlanningStop, "yyyy-MM-dd") & "' and tblreservation.fldenddate >= '" & Format(Planningstart, "yyyy-MM-dd") & "'"
                ' A section id of 0 means no section filter, so objects of every section are
                ' included.
                If Sectionid <> 0 Then
                    ExtraSql = ExtraSql & " AND tblreservationobjects.fldobjectid IN (SELECT fldobjectid from tblobjects where fldsection = " & CStr(Sectionid) & ")"
                End If
                ' Uses the database server's clock, so a reservation stays in the result on every
                ' poll during the 30 seconds after its change date.
                ExtraSql &= " and tblreservation.fldchangedate >= date_add(now(), interval - 30 second) "
                ' Sorting by reservation id keeps all object rows of one reservation together,
                ' which the loop needs to clear each reservation once.
                ExtraSql = ExtraSql & " order by fldreservationid;"

                ' Painting is suspended while cells are rewritten; the Finally turns it back on
                ' even after an error.
                vsPlanning.Redraw = False
                d = New ADODB.Recordset
                ' Starting at 0 makes the first row's reservation id differ from it, so that
                ' reservation is cleared before being redrawn.
                GridReservationID = 0

                Stape = 10
                cn = mysql.open
                Stape = 11
                d.Open(ExtraSql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Stape = 12
                While Not d.EOF
                    Stape = 13
                    ' Clears a reservation's cells only on its first row, so old positions vanish
                    ' before the new ones are drawn. Rows (5, A), (5, B), (7, C) give: clear 5,
                    ' add A, add B, clear 7, add C.
                    If Not GridReservationID = d.Fields("fldreservationid").Value Then
                        KillReservationOnPlanning(d.Fields("fldreservationid").Value)
                    End If
                    GridReservationID = d.Fields("fldreservationid").Value
                    ' A deleted reservation is removed above and not added again.
                    If d.Fields("flddeleted").Value = 0 Then
                        ' The name column is NULL when no contact with index 0 exists, and an
                        ' empty string is used then.
                        res = New clLibrary.OBJRES(d.Fields("fldreservationid").Value, d.Fields("fldobjectid").Value, d.Fields("fldbegindate").Value, d.Fields("fldenddate").Value, _
                            d.Fields("fldcustomer").Value, IIf(IsDBNull(d.Fields("name").Value), "", d.Fields("name").Value), d.Fields("fldstatus").Value, d.Fields("fldpreventobject").Value, _
                            d.Fields("fldtoid").Value, Now, "", d.Fields("fldadults").Value, d.Fields("fldchild1").Value, d.Fields("fldchild2").Value, _
                            0, "", d.Fields("fldlatedeparture").Value)
                        AddReservationToPlanning(res, False)
                    End If
                    ' dbversion keeps the newest change date seen, deleted rows included.
                    If dbversion < d.Fields("fldchangedate").Value Then
                        dbversion = d.Fields("fldchangedate").Value
                    End If
                    d.MoveNext()
                End While
                d.Close()
                d = Nothing
                mysql.Close(cn)
                cn = Nothing
                Stape = 100
            End If
        Catch ex As Exception
            ' Logs the message together with the SQL text and the step reached.
            mysql.Errorhandler(ex.Message, ex.ToString, False, ExtraSql, Stape)
        Finally
            vsPlanning.Redraw = True
            ' On success both objects were set to Nothing above, so this only closes what an error
            ' left open.
            If Not IsNothing(d) AndAlso d.State <> ADODB.ObjectStateEnum.adStateClosed Then d.Close()
            If Not IsNothing(cn) Then mysql.Close(cn)
        End Try
    End Sub

    Private Sub vsPlanning_MouseEnterCell(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsPlanning.MouseEnterCell
        Dim msg As String
        Dim cn As ADODB.Connection
        Dim obj As clLibrary.OBJRES
        ' Cleared on every cell entry and set again only over a reservation that has a customer.
        ScreenMenu = False
        CurrentRow = e.Row
        CurrentCol = e.Col
        With vsPlanning
            ' Only data cells count; over header rows or columns the tooltip is switched off.
            If e.Row > .Rows.Fixed - 1 And e.Col > .Cols.Fixed - 1 Then
                C1SuperTooltip1.Active = True
                obj = .Item(e.Row, e.Col)
                If Not IsNothing(obj) Then
                    Try
                        If blnTooltip Then
                            ' Column 0 holds the object label for the row; "<br>" breaks lines in
                            ' the super tooltip's HTML text.
                            msg = "Object " & .GetDataDisplay(e.Row, 0) & "<br>"
                            msg = msg & "Resnr : " & obj.getResnr() & "<br>"
                            ' With _ML set, the translated text _TL(n) is used; otherwise the
                            ' Dutch literal is shown.
                            msg = msg & IIf(clGlobal._ML, clGlobal._TL(329), "Periode :") & " " & obj.GetBegindate & " --- " & obj.GetEndDate & "<br>"
                            ' Without a customer, only the stored info text is shown instead of
                            ' the customer, person, operator and tariff lines.
                            If obj.GetCustomerid = 0 Then
                                msg = msg & obj.getInfo & "<br>"
                            Else
                                msg = msg & IIf(clGlobal._ML, clGlobal._TL(330), "Klant :") & " " & obj.GetCustomer & "<br>Personen : " & obj.getPersons & "  (" & obj.getAdults & "," & obj.getChild1 & "," & obj.getChild2 & ")"
                                If obj.getTO > 0 Then
                                    ' A connection is opened on hover only when a tour operator id
                                    ' is set, and the Finally closes it even if the name lookup
                                    ' throws.
                                    cn = mysql.open
                                    Try
                                        msg &= "<br> " & IIf(clGlobal._ML, clGlobal._TL(331), "Touroperator :") & " " & cm.GetCustomerName(cn, obj.getTO())
                                    Finally
                                        mysql.Close(cn)
                                    End Try
                                End If
                                If obj.GetFixed Then
                                    msg &= "<br> " & IIf(clGlobal._ML, clGlobal._TL(332), "Object kan niet verplaatst worden!")
                                End If
                                msg = msg & "<br>Tarief : " & obj.getTariffName()
                            End If
                            C1SuperTooltip1.SetToolTip(vsPlanning, msg)
                        Else
                            C1SuperTooltip1.Active = False
                        End If
                        ' Runs whether or not tooltips are on, so the menu flag does not depend on
                        ' that setting.
                        If Not obj.GetCustomerid = 0 Then
                            ScreenMenu = True
                        End If
                    Catch ex As Exception
                        C1SuperTooltip1.Active = False
                        mysql.Errorhandler(ex.Message, ex.ToString, False)
                    End Try
                Else
                    ' Both branches switch the tooltip off when the cell is empty.
                    If blnTooltip Then
                        C1SuperTooltip1.Active = False
                    Else
                        C1SuperTooltip1.Active = False
                    End If
                End If
            Else
                C1SuperTooltip1.Active = False
            End If
        End With
    End Sub

    Private Sub cbSections_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSections.SelectedIndexChanged
        Try
            Dim lng As Long
            Dim objt As clsLibrary.lstItem
            Dim objs As clsLibrary.lstItem

            ' A reload needs both a tariff and a section selected; the tariff id is passed along
            ' with the section id.
            objt = cbTarief.SelectedItem
            lng = 0
            If Not IsNothing(objt) Then
                lng = objt.GetID()
                objs = cbSections.SelectedItem
                If Not IsNothing(objs) Then
                    LoadPlanning(objs.GetID, lng, False)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' Runs even if loading failed. VB.Str puts a leading space before non-negative numbers
            ' (Str(3) = " 3"), hence Trim; no selection is stored as "-1".
            cm.SaveRegister(Me.Name, "lastplanning", Trim(VB.Str(cbSections.SelectedIndex)))
            vsPlanning.Focus()
        End Try
    End Sub

    Private Sub tmrrefresh_Tick(sender As Object, e As EventArgs) Handles tmrrefresh.Tick
        '** Check if there is something on the planning or on add new reservation to be refresh.....
        Try
            ' Polling is skipped while blnActivated is false.
            If blnActivated Then
                '** Add changes ....
                AddChangesToPlanning()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub mnbtnSelectDates_Click(sender As Object, e As EventArgs) Handles mnbtnSelectDates.Click
        Dim obj As clsLibrary.lstItem

        ' The reload below uses whatever Planningstart and PlanningStop hold once this call
        ' returns.
        cm.Selectdates(Planningstart, PlanningStop)
        '** Reload if the user want.......
        obj = cbSections.SelectedItem
        If Not IsNothing(obj) Then
            ' The tariff argument is left out here, so LoadPlanning's default for it applies.
            LoadPlanning(obj.GetID, , False)
        End If
    End Sub

    Private Sub ReloadPlanning()
        Dim obj As clsLibrary.lstItem

        obj = cbSections.SelectedItem
        If Not IsNothing(obj) Then
            ' Unlike the section-change handler, this passes tariff 0 instead of the tariff
            ' combo's selection.
            LoadPlanning(obj.GetID, 0, False)
        End If
    End Sub

    Private Sub mnbtnPrint_Click(sender As Object, e As EventArgs) Handles mnbtnPrint.Click
        Dim pp As clPrintPreview

        pp = New clPrintPreview
        ' Prints the grid directly at page width (preview flag False); the title carries the
        ' window dates as dd/MM/yyyy.
        pp.PrintFlex(vsPlanning, Me.ParentForm, PrintGridFlags.FitToPageWidth, False, IIf(clGlobal._ML, clGlobal._TL(334), "Planning :") & " " & Format(Planningstart, "dd/MM/yyyy") & " <-> " & Format(PlanningStop, "dd/MM/yyyy"), True)
    End Sub

    Private Sub mnbtnpreview_ButtonClick(sender As Object, e As EventArgs) Handles mnbtnpreview.ButtonClick
        Dim pp As clPrintPreview

        pp = New clPrintPreview
        ' Same page-width output as Print, but with the preview flag True.
        pp.PrintFlex(vsPlanning, Me.ParentForm, PrintGridFlags.FitToPageWidth, True, IIf(clGlobal._ML, clGlobal._TL(334), "Planning :") & " " & Format(Planningstart, "dd/MM/yyyy") & " <-> " & Format(PlanningStop, "dd/MM/yyyy"), True)
    End Sub

    Private Sub HuidigeGrootteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HuidigeGrootteToolStripMenuItem.Click
        Dim pp As clPrintPreview

        pp = New clPrintPreview
        ' Preview at the grid's actual size.
        pp.PrintFlex(vsPlanning, Me.ParentForm, PrintGridFlags.ActualSize, True, IIf(clGlobal._ML, clGlobal._TL(334), "Planning :") & " " & Format(Planningstart, "dd/MM/yyyy") & " <-> " & Format(PlanningStop, "dd/MM/yyyy"), True)
    End Sub

    Private Sub PaginaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaginaToolStripMenuItem.Click
        Dim pp As clPrintPreview

        pp = New clPrintPreview
        ' Preview scaled to fit the whole page.
        pp.PrintFlex(vsPlanning, Me.ParentForm, PrintGridFlags.FitToPage, True, IIf(clGlobal._ML, clGlobal._TL(334), "Planning :") & " " & Format(Planningstart, "dd/MM/yyyy") & " <-> " & Format(PlanningStop, "dd/MM/yyyy"), True)
    End Sub

    Private Sub PaginaBreedteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaginaBreedteToolStripMenuItem.Click
        Dim pp As clPrintPreview

        pp = New clPrintPreview
        ' Preview scaled to page width; same settings as the preview button.
        pp.PrintFlex(vsPlanning, Me.ParentForm, PrintGridFlags.FitToPageWidth, True, IIf(clGlobal._ML, clGlobal._TL(334), "Planning :") & " " & Format(Planningstart, "dd/MM/yyyy") & " <-> " & Format(PlanningStop, "dd/MM/yyyy"), True)
    End Sub

    Private Sub vsPlanning_MouseMove(sender As Object, e As MouseEventArgs) Handles vsPlanning.MouseMove
        '** Crosshairs on the planning
        Dim blankPen As Pen
        Dim myGraphics As Graphics

        If blnCrossHairs Then
            ' Repainting first erases the previous crosshair, since the lines are drawn straight
            ' onto the control and are not part of its paint.
            vsPlanning.Refresh()
            blankPen = New Pen(Color.Black, 1)
            myGraphics = Nothing
            Try
                ' Graphics from CreateGraphics must be disposed; the Finally does that and frees
                ' the pen on every path.
                myGraphics = vsPlanning.CreateGraphics
                myGraphics.DrawLine(blankPen, e.X, 0, e.X, vsPlanning.Height)
                myGraphics.DrawLine(blankPen, 0, e.Y, vsPlanning.Width, e.Y)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            Finally
                If Not IsNothing(myGraphics) Then myGraphics.Dispose()
                blankPen.Dispose()
            End Try
        End If
    End Sub

    Private Sub vsPlanning_MouseLeave(sender As Object, e As EventArgs) Handles vsPlanning.MouseLeave
        ' Repaints the form so the last crosshair drawn over the grid disappears.
        Me.Refresh()
    End Sub

    Private Sub btCrosshair_Click(sender As Object, e As EventArgs) Handles btCrosshair.Click
        blnCrossHairs = Not blnCrossHairs
        ' Stored as "1" or "0" so the setting survives a restart.
        cm.SaveRegister(Me.Name, "crosshairs", IIf(blnCrossHairs, "1", "0"))
    End Sub

    Private Sub btToolTip_Click(sender As Object, e As EventArgs) Handles btToolTip.Click
        blnTooltip = Not blnTooltip
        ' Stored as "1" or "0" like the crosshair setting.
        cm.SaveRegister(Me.Name, "planningtooltip", IIf(blnTooltip, "1", "0"))
    End Sub

    Private Sub vsPlanning_AfterResizeRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsPlanning.AfterResizeRow
        Dim i As Integer
        Dim h As Integer

        h = vsPlanning.Rows(e.Row).Height
        i = 0
        vsPlanning.Redraw = False
        ' Heights below 15 are raised to 17: dragging a row to 12 gives every row 17, while 20 is
        ' kept as 20.
        If h < 15 Then
            h = 17
        End If
        ' Starts at 1, so row 0 keeps its own height while every other row takes the new one.
        For i = 1 To vsPlanning.Rows.Count - 1
            vsPlanning.Rows(i).Height = h
        Next
        vsPlanning.Redraw = True
        cm.SaveRegister(Me.Name, "planningrowheight", Trim(Str(h)))

    End Sub

    Private Sub vsPlanning_DoubleClick(sender As Object, e As EventArgs) Handles vsPlanning.DoubleClick
        Dim obj As clLibrary.OBJRES

        obj = vsPlanning.Item(vsPlanning.Row, vsPlanning.Col)
        If Not IsNothing(obj) Then
            ' Only reservations with a customer open the reservation screen; entries without one
            ' are ignored.
            If obj.GetCustomerid <> 0 Then
                clGlobal.Mainform.showreservation(obj.GetReservationid())
            End If
        End If
    End Sub

    Private Sub vsPlanning_Click(sender As Object, e As EventArgs) Handles vsPlanning.Click
        ' Passes the grid's current cursor cell, not the mouse position, to Action.
        Action(vsPlanning.Row, vsPlanning.Col)
    End Sub
End Class
