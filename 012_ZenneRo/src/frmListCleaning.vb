' Builds a cleaning list in the grid vs: one row per non-deleted object, optionally filtered by
' the chosen sections, and three columns per day of the chosen period showing departures, stayers
' and arrivals with person counts, plus linen codes. LoadList clears and rebuilds the whole grid.
' It runs on load, after the dates or sections change, and whenever one of the three type menu
' items is toggled. Those three checked states are saved and restored under the form's Name. The
' loaded flag keeps the restores during Load from saving or rebuilding again.
Imports JalveRix

Public Class frmListCleaning
    Dim mysql As New clMySQL
    Dim SelectedSections As New List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' The period shown runs from dtfrom to dtTill; both start at today, so the first list covers
    ''' one day.
    ''' </summary>
    Dim dtfrom As Date = Now.Date
    Dim dtTill As Date = Now.Date
    ''' <summary>
    ''' Set True only at the end of Load, so the CheckedChanged handlers fired by restoring the menu
    ''' items during Load do nothing.
    ''' </summary>
    Dim loaded As Boolean = False
    Dim cm As New clCommon

    Private Sub translate()
        Try
            ' Texts are replaced only when _ML is set; otherwise the designer texts stay.
            If _ML Then
                Me.Text = _TL(908)
                btSearch.ToolTipText = _TL(909) 'veranderen van datums
                btSections.ToolTipText = _TL(910) 'secties selecteren
                btPrint.ToolTipText = _TL(911) 'afdrukken
                btPreview.ToolTipText = _TL(912) 'voorbeeld
                ToolStripLabel1.Text = _TL(913) 'Periode
                ToolStripLabel2.Text = _TL(914) 'Sections
                ToolStripSplitButton1.Text = _TL(3203) 'type
                AankomersToolStripMenuItem.Text = _TL(3204) 'Arrivals
                BlijversToolStripMenuItem.Text = _TL(3205) 'stayers
                VertrekkersToolStripMenuItem.Text = _TL(3206) 'departures
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try

    End Sub

    Private Sub frmListCleaning_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    Private Sub frmListCleaning_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's toolbar items back out of the main form's toolstrip when the form
        ' closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmListCleaning_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then
            btPreview.Visible = False
        End If

        translate()
        ' The default "1" leaves all three types checked when nothing has been saved yet; a saved
        ' "0" unchecks the item.
        AankomersToolStripMenuItem.Checked = cm.GetRegister(Name, "Arrivals", "1")
        BlijversToolStripMenuItem.Checked = cm.GetRegister(Name, "Stayers", "1")
        VertrekkersToolStripMenuItem.Checked = cm.GetRegister(Name, "departures", "1")

        LoadList()
        ' Only the start date is shown here because dtfrom equals dtTill at load.
        txtPeriod.Text = CStr(dtfrom)
        loaded = True

    End Sub

    Private Sub btSections_Click(sender As System.Object, e As System.EventArgs) Handles btSections.Click
        Try
            Dim cm As New clCommon
            ' The returned list replaces the previous choice; LoadList builds its section filter
            ' from it.
            SelectedSections = cm.GetSections()
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadList()
            mysql.Close(cn)

            ' Builds a comma-separated list of the section descriptions for display, e.g. "A,B".
            Dim currsel As String = ""
            For Each l As clsLibrary.lstItem In SelectedSections
                If currsel.Length > 0 Then currsel &= ","
                currsel &= l.GetDescription()
            Next
            txtSections.Text = currsel


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try

    End Sub

    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        Try
            Dim cm As New clCommon
            cm.Selectdates(dtfrom, dtTill)
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadList()
            mysql.Close(cn)
            ' A one-day period shows a single date; otherwise it shows "from <-> till".
            If (dtfrom = dtTill) Then
                txtPeriod.Text = CStr(dtfrom)
            Else
                txtPeriod.Text = CStr(dtfrom) & " <-> " & CStr(dtTill)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Grid layout: row 0 holds dates, row 1 holds the Action/comment/Info subheaders, column 1
    ''' holds object names, and each day takes three columns starting at column 2. Object rows start
    ''' at row 2, and four totals rows follow them.
    ''' </summary>
    Private Sub LoadList()
        vs.Redraw = False
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As ADODB.Recordset
        Dim d As DateTime
        Dim qry As String = ""
        Try
            vs.Clear(C1.Win.C1FlexGrid.ClearFlags.All)

            vs(0, 1) = IIf(_ML, _TL(917), "Objecten") 'Objecten"
            vs.Cols(0).Width = 17
            ' Row 0 gets the same date in all three of a day's columns, so allowing merging lets
            ' them form one heading.
            vs.Rows(0).AllowMerging = True

            d = dtfrom

            vs.Rows.Count = 2
            vs.Cols.Count = 2

            ' The day loop is inclusive: from the 1st to the 3rd runs x = 0..2, adding 9 columns
            ' for 11 in all. If dtTill is before dtfrom, no day columns are added.
            For x As Integer = 0 To DateDiff(DateInterval.Day, dtfrom, dtTill)
                d = DateAdd(DateInterval.Day, x, dtfrom)

                vs.Cols.Count += 3
                vs(0, vs.Cols.Count - 3) = d
                vs(0, vs.Cols.Count - 2) = d
                vs(0, vs.Cols.Count - 1) = d


                vs(1, vs.Cols.Count - 3) = IIf(_ML, _TL(902), "Actie") 'Actie
                vs(1, vs.Cols.Count - 2) = IIf(_ML, _TL(903), "commentaar") 'commentaar
                vs(1, vs.Cols.Count - 1) = "Info"

            Next


            rs = New ADODB.Recordset
            Dim sctns As String = ""
            ' The chosen sections become an OR of section ids wrapped in " AND (...)". An empty
            ' selection adds no filter, so all objects are listed.
            For Each l As clsLibrary.lstItem In SelectedSections
                If sctns.Length > 0 Then sctns &= " OR "
                sctns &= " tblobjectsections.fldsectionid = " & l.GetID()
            Next
            If sctns.Length > 0 Then sctns = " AND (" & sctns & ")"

            ' Section membership is joined only for the year of dtfrom, even when the period
            ' crosses into the next year.
            Dim yr As Integer = dtfrom.Year
            qry = "select tblobjects.fldobjectid,tblobjects.fldobjectname " & _
            "from tblobjects " & _
            "left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & CStr(yr) & _
            " where flddeleted = 0 " & sctns & _
            " order by fldsort,fldobjectname;"
            rs.Open(qry, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            ' Adds one row per object plus the four totals rows at the bottom.
            vs.Rows.Count += rs.RecordCount + 4

            ' Bottom rows: Count-4 counts reservations, Count-3 sums stayer persons, Count-2 sums
            ' departure persons in a day's first column and arrival persons in its second, and
            ' Count-1 sums all persons.
            vs(vs.Rows.Count - 4, 1) = IIf(_ML, _TL(3224), "Objecten") 'Objecten
            vs(vs.Rows.Count - 3, 1) = IIf(_ML, _TL(904), "Blijver") 'Blijver
            vs(vs.Rows.Count - 2, 1) = IIf(_ML, _TL(905), "Vertrekker") 'Vertrekker
            vs(vs.Rows.Count - 1, 1) = IIf(_ML, _TL(906), "Personen") 'Personen

            Dim vsrow As Integer
            Dim vscol As Integer
            vsrow = 2

            ' vsrow moves down one row per object; vscol restarts at column 2 for each object and
            ' steps by 3 per day.
            While Not rs.EOF
                vscol = 2

                vs(vsrow, 1) = rs("fldobjectname").Value

                For x As Integer = 0 To DateDiff(DateInterval.Day, dtfrom, dtTill)

                    d = DateAdd(DateInterval.Day, x, dtfrom)

                    ' Selects this object's reservations that cover day d, are not deleted and
                    ' have a customer; persons sums adults and both child counts, and objects
                    ' counts the objects on that reservation.
                    qry = "select fldbegindate,fldenddate,(fldadults+fldchild1+fldchild2) as persons,(select count(fldobjectid) from tblreservationobjects where tblreservation.fldreservationid = tblreservationobjects.fldreservationid) as objects,fldbedding,fldtowels,fldhotelservice" & _
                    " from tblreservation" & _
                    " LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid  = tblreservationobjects.fldreservationid" & _
                    " where fldbegindate <='" & Format(d, "yyyy-MM-dd") & "' and fldenddate >='" & Format(d, "yyyy-MM-dd") & "' and tblreservationobjects.fldobjectid =" & rs("fldobjectid").Value & " and tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 ORDER BY fldbegindate;"
                    Dim rs2 As New ADODB.Recordset()
                    rs2.Open(qry, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
                    While Not rs2.EOF
                        ' p is persons per object and l is the reservation total. For example, 6
                        ' persons over 2 objects gives p = 3, shown as "3 P (6)"; 7 over 2 gives
                        ' 3.5, which Integer conversion rounds to 4.
                        Dim p As Integer = rs2("persons").Value / rs2("objects").Value
                        Dim l As Integer = rs2("persons").Value
                        ' The end date is tested first, so a reservation that begins and ends on d
                        ' counts as a departure. Departures and stayers write the day's first
                        ' column and arrivals the second, so a changeover day shows both.
                        If rs2("fldenddate").Value = d Then
                            If VertrekkersToolStripMenuItem.Checked Then
                                If p = l Then
                                    vs(vsrow, vscol) = IIf(_ML, _TL(905), "Vertrekkers") & " : " & p & " P" 'Vertrekkers : 2 P
                                Else
                                    vs(vsrow, vscol) = IIf(_ML, _TL(905), "Vertrekkers") & " : " & p & " P (" & l & ")"
                                End If
                                vs(vs.Rows.Count - 2, vscol) = Val(vs(vs.Rows.Count - 2, vscol)) + p
                            End If
                        ElseIf rs2("fldbegindate").Value = d Then
                            If AankomersToolStripMenuItem.Checked Then
                                If p = l Then
                                    vs(vsrow, vscol + 1) = IIf(_ML, _TL(907), "Aankomers") & " : " & p & " P" 'Aankomers : 2 P
                                Else
                                    vs(vsrow, vscol + 1) = IIf(_ML, _TL(907), "Aankomers") & " : " & p & " P (" & l & ")"
                                End If
                                vs(vs.Rows.Count - 2, vscol + 1) = Val(vs(vs.Rows.Count - 2, vscol + 1)) + p
                            End If
                        Else
                            If BlijversToolStripMenuItem.Checked Then
                                If p = l Then
                                    vs(vsrow, vscol) = IIf(_ML, _TL(904), "Blijvers") & " : " & p & " P" 'Blijvers : 2 P
                                Else
                                    vs(vsrow, vscol) = IIf(_ML, _TL(904), "Blijvers") & " : " & p & " P (" & l & ")"
                                End If
                                vs(vs.Rows.Count - 3, vscol) = Val(vs(vs.Rows.Count - 3, vscol)) + p
                            End If
                        End If
                        ' The all-persons and reservation-count totals grow for every reservation,
                        ' whichever type items are checked; Val turns an empty cell into 0.
                        vs(vs.Rows.Count - 1, vscol) = Val(vs(vs.Rows.Count - 1, vscol)) + p
                        vs(vs.Rows.Count - 4, vscol) = Val(vs(vs.Rows.Count - 4, vscol)) + 1
                        ' The Info column is filled only when ST1(261) is set. Bedding gives L,
                        ' towels H and hotel service HS, joined with " + ", e.g. "L + HS". A later
                        ' reservation on the same day overwrites the earlier one's text.
                        If ST1(261) Then
                            Dim s As String = ""
                            If rs2("fldbedding").Value = 1 Then s = "L"
                            If rs2("fldtowels").Value = 1 Then
                                If s.Length > 0 Then s &= " + "
                                s &= "H"
                            End If
                            If rs2("fldhotelservice").Value = 1 Then
                                If s.Length > 0 Then s &= " + "
                                s &= "HS"
                            End If
                            vs(vsrow, vscol + 2) = s
                        End If
                        rs2.MoveNext()
                    End While
                    rs2.Close()
                    ' Moves on to the next day's three columns.
                    vscol += 3
                Next
                vsrow += 1
                rs.MoveNext()
            End While
            rs.Close()

        Catch ex As Exception
            ' The last query text goes to the error handler so the failing SQL is reported with
            ' the error.
            mysql.Errorhandler(ex.Message, ex.ToString(), True, qry, 0L, True, False)
        Finally
            ' Runs even after an error, so redraw is restored and the connection is closed.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btCancel_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim prt As New clPrintPreview
        ' The two handlers differ only in the fourth PrintFlex argument: False here and True in
        ' btPreview_ButtonClick.
        prt.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim prt As New clPrintPreview
        prt.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)

    End Sub

    Private Sub AankomersToolStripMenuItem_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AankomersToolStripMenuItem.CheckedChanged
        If loaded Then
            ' Saves "1" or "0" under the same key that Load reads, then rebuilds the list with the
            ' new filter.
            cm.SaveRegister(Name, "Arrivals", IIf(AankomersToolStripMenuItem.Checked, "1", "0"))
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadList()
            mysql.Close(cn)
        End If
    End Sub

    Private Sub BlijversToolStripMenuItem_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles BlijversToolStripMenuItem.CheckedChanged
        If loaded Then
            ' Same as the arrivals handler, for the "Stayers" key.
            cm.SaveRegister(Name, "Stayers", IIf(BlijversToolStripMenuItem.Checked, "1", "0"))
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadList()
            mysql.Close(cn)
        End If
    End Sub

    Private Sub VertrekkersToolStripMenuItem_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles VertrekkersToolStripMenuItem.CheckedChanged
        If loaded Then
            ' Same as the arrivals handler, for the "departures" key.
            cm.SaveRegister(Name, "departures", IIf(VertrekkersToolStripMenuItem.Checked, "1", "0"))
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadList()
            mysql.Close(cn)
        End If
    End Sub
    ''' <summary>
    ''' Closing also raises FormClosing, which takes the toolbar items back out of the main form's
    ''' toolstrip.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub


End Class
