' Lists, for each object, the date ranges with no reservation from a chosen date onward, grouped
' by section. On load, the form translates its captions and builds a checkable section menu whose
' checked state is saved and restored per section. The search button runs GetFreePeriods, which
' builds an object query filtered by the checked sections. For each object it walks that object's
' reservations in end-date order and adds a row for each gap. The print, preview and export
' buttons then output those rows, and the toolbar merge on resize is reverted when the form
' closes.
Imports JalveRix
Public Class frmListingFreePeriods
    Private mysql As New clMySQL
    Friend WithEvents Section As ToolStripMenuItem
    Private dtDate As DateTime = Now.Date
    Private cm As New clCommon
    Private Sub Translate()

        Try

            ' Captions are replaced only when clGlobal._ML is set; otherwise the designer texts
            ' stay.
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1373)
                btSections.ToolTipText = clGlobal._TL(1374)
                btSearch.ToolTipText = clGlobal._TL(1375)
                btPrint.ToolTipText = clGlobal._TL(1376)
                btPreview.ToolTipText = clGlobal._TL(1377)
                btExport.ToolTipText = clGlobal._TL(1378)
                Me.ToolStripLabel1.Text = clGlobal._TL(1379)
                vs.Cols("section").Caption = clGlobal._TL(1380)
                vs.Cols("object").Caption = clGlobal._TL(1381)
                vs.Cols("from").Caption = clGlobal._TL(1382)
                vs.Cols("till").Caption = clGlobal._TL(1383)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmListingFreePeriods_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)

    End Sub

    Private Sub frmListingFreePeriods_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge into the main form's toolstrip, so the main toolbar does not
        ' keep this form's buttons after the form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)

    End Sub

    Private Sub frmListingFreePeriods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False

        End If


        ' Translate runs before setMenu, and the section items built there take their text from
        ' the section descriptions, not from translated strings.
        Translate()
        setMenu()

    End Sub

    Private Sub setMenu()
        Try
            For Each lstItem As clsLibrary.lstItem In clGlobal.Sections
                Section = New System.Windows.Forms.ToolStripMenuItem(lstItem.GetDescription)
                Section.CheckOnClick = True
                ' The checked state is stored under the form name and the section description,
                ' with 1 as the default, so a section never saved starts checked.
                Dim blnChecked As Boolean = cm.GetRegister(Me.Name, lstItem.GetDescription, 1)
                Section.Checked = blnChecked
                ' The section ID kept in Tag is what GetFreePeriods puts into the SQL filter.
                Section.Tag = lstItem.GetID
                btSections.DropDownItems.Add(Section)
                AddHandler Section.Click, AddressOf SectionChanged
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try

    End Sub

    Private Sub GetFreePeriods()
        Dim strSQL As String = "", dtTill As DateTime = Now.Date
        Dim cnadoOBJECTS As ADODB.Connection = Nothing
        Try
            vs.Redraw = False
            ' Clears the rows of the previous search and keeps only the first row.
            vs.Rows.Count = 1
            Cursor = Cursors.WaitCursor
            Dim m_common As New clCommon
            ' If the date selection is not confirmed, nothing is queried and the list stays empty.
            If m_common.SelectDate(dtDate, "") Then
                txtDate.Text = dtDate

                Dim sections As String = ""
                Dim mnuItem As ToolStripMenuItem
                For Each mnuItem In btSections.DropDownItems
                    If mnuItem.Checked Then
                        If sections.Length > 0 Then sections = sections & " OR "
                        ' With sections 3 and 7 checked, this gives "
                        ' tblobjectsections.fldsectionid = 3 OR  tblobjectsections.fldsectionid =
                        ' 7", which the query wraps in parentheses.
                        sections = sections & " tblobjectsections.fldsectionid = " & mnuItem.Tag
                    End If
                Next

                If sections.Length > 0 Then
                    ' The section link is joined only for the year of the chosen date. Because the
                    ' WHERE clause tests fldsectionid, objects without a link in that year are
                    ' left out.
                    strSQL = " SELECT tblobjects.fldobjectid,tblobjects.fldobjectname,(select fldsectionname from tblsections where tblsections.fldsectionid = tblobjectsections.fldsectionid) as section from tblobjects" & _
                    " left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & _
                    dtDate.Year & " where flddeleted = 0 and (" & sections & ") ORDER BY section,tblobjects.fldobjectid,tblobjects.fldsort;"
                Else
                    ' With no section checked, there is no section filter and every non-deleted
                    ' object is listed.
                    strSQL = " SELECT tblobjects.fldobjectid,tblobjects.fldobjectname,(select fldsectionname from tblsections where tblsections.fldsectionid = tblobjectsections.fldsectionid) as section from tblobjects" & _
                    " left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & _
                     dtDate.Year & " where flddeleted = 0  ORDER BY section,tblobjects.fldobjectid,tblobjects.fldsort;"
                End If

                cnadoOBJECTS = mysql.open("", "", "", "", True)

                Dim rsOBJECTS As New ADODB.Recordset

                rsOBJECTS.Open(strSQL, cnadoOBJECTS)
                Do While Not rsOBJECTS.EOF
                    Dim rsReservations As New ADODB.Recordset
                    ' Only reservations that end on or after the chosen date are read, in end-date
                    ' order, so the walk below can track the end of the last occupied span in
                    ' dtTill.
                    strSQL = " SELECT fldbegindate,fldenddate from tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid where tblreservation.flddeleted = 0 and fldenddate >='" & Format(dtDate, "yyyy-MM-dd") & "' AND tblreservationobjects.fldobjectid = " & rsOBJECTS.Fields("fldobjectid").Value & " ORDER BY tblreservation.fldenddate;"

                    rsReservations.Open(strSQL, cnadoOBJECTS)

                    If Not rsReservations.EOF Then


                        ' If the first reservation has already begun on the chosen date, the
                        ' object is occupied that day and its first free period starts at that
                        ' reservation's end.
                        If CDate(rsReservations("fldbegindate").Value) <= dtDate Then
                            dtTill = rsReservations("fldenddate").Value
                        Else
                            dtTill = dtDate
                            ' Otherwise the object is free from the chosen date up to the first
                            ' begin date, for example 10 Jan to 12 Jan for a reservation starting
                            ' on 12 Jan.
                            vs.AddItem(vbTab & rsOBJECTS.Fields("section").Value & vbTab & rsOBJECTS.Fields("fldobjectname").Value & vbTab & Format(dtTill, "dddd dd/MM/yyyy") & vbTab & Format(rsReservations("fldbegindate").Value, "dddd dd/MM/yyyy"))
                            dtTill = rsReservations("fldenddate").Value
                        End If

                        rsReservations.MoveNext()

                        Do While Not rsReservations.EOF

                            ' Back-to-back bookings give no row. For example, with dtTill at 15
                            ' Jan and a next begin of 15 Jan, nothing is added; with dtTill at 20
                            ' Jan and a next begin of 22 Jan, a row from 20 Jan to 22 Jan is
                            ' added.
                            If dtTill <> rsReservations("fldbegindate").Value Then
                                vs.AddItem(vbTab & rsOBJECTS.Fields("section").Value & vbTab & rsOBJECTS.Fields("fldobjectname").Value & vbTab & Format(dtTill, "dddd dd/MM/yyyy") & vbTab & Format(rsReservations("fldbegindate").Value, "dddd dd/MM/yyyy"))
                            End If
                            dtTill = rsReservations("fldenddate").Value

                            rsReservations.MoveNext()
                        Loop


                        ' After the last reservation the object stays free with no end, which is
                        ' shown as "......".
                        vs.AddItem(vbTab & rsOBJECTS.Fields("section").Value & vbTab & rsOBJECTS.Fields("fldobjectname").Value & vbTab & Format(dtTill, "dddd dd/MM/yyyy") & vbTab & "......")


                    Else
                        ' An object with no relevant reservation is free from the chosen date
                        ' onward.
                        vs.AddItem(vbTab & rsOBJECTS.Fields("section").Value & vbTab & rsOBJECTS.Fields("fldobjectname").Value & vbTab & Format(dtDate, "dddd dd/MM/yyyy") & vbTab & "......")

                    End If

                    rsReservations.Close()
                    rsOBJECTS.MoveNext()
                Loop
                vs.AutoSizeCols(1)

            End If


        Catch ex As Exception
            ' The last SQL text is passed with the error, so the failing query is reported.
            mysql.Errorhandler(ex.Message, ex.ToString(), True, strSQL, 0, False, False)
        Finally
            ' The connection is closed and redraw and the cursor are restored even when the loop
            ' throws.
            If cnadoOBJECTS IsNot Nothing Then mysql.Close(cnadoOBJECTS)
            vs.Redraw = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Section.Click

        Dim blnChecked As Boolean = CType(sender, ToolStripMenuItem).Checked
        ' The item's text is its section description, so the key here matches the one read in
        ' setMenu.
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, blnChecked)

    End Sub


    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim prt As New clPrintPreview

        ' The printed title joins the label text with the chosen date shown in txtDate.
        prt.PrintFlex(vs, clGlobal.Mainform, 0, False, ToolStripLabel1.Text & " ==> " & txtDate.Text, False)


    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick

        Dim prt As New clPrintPreview

        ' Differs from btPrint_Click only in the fourth argument, True instead of False.
        prt.PrintFlex(vs, clGlobal.Mainform, 0, True, ToolStripLabel1.Text & " ==> " & txtDate.Text, False)

    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim prt As New clPrintPreview

        prt.PrintForm(Me, True)

    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim common As New clCommon

        ' The export is named after the form caption, which Translate may have replaced.
        common.SaveExcel(vs, Text, "Sheet1")


    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        GetFreePeriods()

    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()

    End Sub

    Private Sub vs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vs.Click


    End Sub
End Class
