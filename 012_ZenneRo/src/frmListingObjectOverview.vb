' Lists each object that is not deleted, optionally only those in the chosen sections, once per
' day of a date range in the grid vs, together with the reservations that cover that day. Loaddata
' builds all rows; it runs on the first activation and again whenever the sections or the dates
' change, each time with a newly opened connection that the caller closes afterwards. Load runs
' Translate before setMenu, because setMenu uses the column captions as the keys for its saved
' visibility settings. The toolbar buttons then print, export or open the customer or reservation
' on the selected row.
Imports ADODB
Imports JalveRix
Imports JalveRix.clsLibrary

Public Class frmListingObjectOverview

    ''' <summary>
    ''' Both dates start as today, so the first load shows a single day until btSelectedDates
    ''' replaces the range.
    ''' </summary>
    Private dtfrom As Date = Now.Date
    Private dtTill As Date = Now.Date

    Friend WithEvents column As ToolStripMenuItem
    ''' <summary>
    ''' Set after the first load in Activated, so later activations of the form do not reload the
    ''' grid.
    ''' </summary>
    Private blnActivated As Boolean

    ''' <summary>
    ''' Filled by cm.GetSections; when it is empty, Loaddata applies no section filter.
    ''' </summary>
    Private SelectedSections As New List(Of lstItem)

    Private mysql As New JalveRix.clMySQL
    Private cm As New JalveRix.clCommon

    ''' <summary>
    ''' Swaps the title, tooltips and column captions for texts from clGlobal._TL only when
    ''' clGlobal._ML is set; otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1386) ' Object overzicht
                Me.btSelectedDates.ToolTipText = clGlobal._TL(1387)
                Me.btSections.ToolTipText = clGlobal._TL(1388)
                Me.btPrint.ToolTipText = clGlobal._TL(1389)
                Me.btPreview.ToolTipText = clGlobal._TL(1390)
                Me.btExport.ToolTipText = clGlobal._TL(1391)
                Me.btCustomer.ToolTipText = clGlobal._TL(1392)
                Me.btReservation.ToolTipText = clGlobal._TL(1393)
                Me.btColumn.ToolTipText = clGlobal._TL(1394)


                Me.vs.Cols("date").Caption = clGlobal._TL(1395)
                Me.vs.Cols("object").Caption = clGlobal._TL(1396)
                Me.vs.Cols("reservation").Caption = clGlobal._TL(1397)
                Me.vs.Cols("customer").Caption = clGlobal._TL(1398)
                Me.vs.Cols("status").Caption = clGlobal._TL(1399)
                Me.vs.Cols("persons").Caption = clGlobal._TL(1400)
                Me.vs.Cols("remark").Caption = clGlobal._TL(1401)
                Me.vs.Cols("action").Caption = clGlobal._TL(1402)
                Me.vs.Cols("comment").Caption = clGlobal._TL(1403)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' The saved register value, keyed by form name and column caption with default "1", sets both
    ''' the check mark and the column's visibility. Because the caption is the key, a caption
    ''' translated into another language reads a different saved value.
    ''' </summary>
    Private Sub setMenu()

        Dim i As Integer = 0
        For i = vs.Cols.Fixed To vs.Cols.Count - 1

            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            Dim b As Boolean = cm.GetRegister(Me.Name, vs.Cols(i).Caption, "1")

            column.Checked = b
            vs.Cols(i).Visible = b
            ' The column index is kept in Tag so ColumnChanged can find the column without
            ' searching by caption.
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged

        Next

    End Sub

    ''' <summary>
    ''' Stores the new state under the item text, which is the same caption key that setMenu reads,
    ''' so the choice returns on the next open.
    ''' </summary>
    Private Sub ColumnChanged(sender As Object, e As EventArgs) Handles column.Click
        Dim checked As Boolean = CType(sender, ToolStripMenuItem).Checked

        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = checked
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, checked)
    End Sub

    Private Sub Loaddata(dbconn As ADODB.Connection)
        Try
            Dim sql As String
            Dim sqlReservations As String
            Dim sqlSections As String = ""
            Dim ls As lstItem


            'OBJECT
            For Each ls In SelectedSections
                ' Builds an OR chain of section tests; for example, sections 4 and 7 give
                ' "fldsectionid = 4 OR fldsectionid = 7", which is later wrapped in parentheses.
                If sqlSections.Length > 0 Then sqlSections = sqlSections & " OR "
                sqlSections = sqlSections & " tblobjectsections.fldsectionid = " & ls.GetID

            Next


            vs.Redraw = False
            ' Removes all data rows and keeps the fixed header rows, so each reload starts from an
            ' empty grid.
            vs.Rows.Count = vs.Rows.Fixed

            sql = " select tblobjects.fldobjectid,tblobjects.fldobjectname"
            sql = sql & " from tblobjects left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid"
            ' Section membership is joined only for the start date's year, so a range that crosses
            ' into the next year still uses the first year's sections.
            sql = sql & " and tblobjectsections.fldyear = " & dtfrom.Year & " WHERE tblobjects.flddeleted = 0"

            If sqlSections.Length > 0 Then sql = sql & " AND (" & sqlSections & ")"
            sql = sql & ";"

            'per day
            For i As Integer = 0 To DateDiff(DateInterval.Day, dtfrom, dtTill)

                ' DateDiff counts whole days, so the loop includes both ends: equal dates give one
                ' pass, and a three-day range gives DateDiff 2 and passes 0, 1 and 2.
                Dim startDateThisDay As Date = dtfrom.AddDays(i)
                Dim RESTODATUM As Date = startDateThisDay.Date
                'RESTOS
                Dim rs1 As New Recordset
                rs1.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                ' r is the first row for this day's objects; one row per object is added up front,
                ' and more rows are added only when an object has several reservations.
                Dim r As Integer = vs.Rows.Count
                vs.Rows.Count = vs.Rows.Count + rs1.RecordCount
                While Not rs1.EOF
                    ' False means row r has no reservation yet, so the object's first reservation
                    ' fills its own row instead of adding a new one.
                    Dim Needrow As Boolean = False


                    vs(r, "date") = RESTODATUM
                    vs(r, "object") = New lstItem(rs1.Fields("fldobjectid").Value, rs1.Fields("fldobjectname").Value)
                    'affecting reservations
                    Dim rs2 As New Recordset
                    sqlReservations = " SELECT tblreservation.fldreservationid, tblreservation.fldyear,tblreservation.fldresnr, tblreservation.fldcustomer,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts WHERE tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0) as name, (tblreservation.fldadults+tblreservation.fldchild1+tblreservation.fldchild2)as persons,tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldextratext "
                    sqlReservations = sqlReservations & " FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid "
                    ' Matches reservations of this object whose begin and end dates include the
                    ' day at both ends, skips customer 0, and orders them by begin date.
                    sqlReservations = sqlReservations & " WHERE flddeleted = 0 and tblreservation.fldcustomer <> 0 and tblreservationobjects.fldobjectid = " & rs1.Fields("fldobjectid").Value & " AND  tblreservation.fldbegindate <='" & Format(RESTODATUM, "yyyy-MM-dd") & "' AND fldenddate >='" & Format(RESTODATUM, "yyyy-MM-dd") & "' ORDER BY fldbegindate;"


                    rs2.Open(sqlReservations, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                    While Not rs2.EOF
                        ' For example, an object with three reservations on a day gives three
                        ' rows, each repeating the date and object; with none, it keeps one row
                        ' holding only the date and object.
                        If Needrow = True Then
                            vs.Rows.Count = vs.Rows.Count + 1
                            r = r + 1
                            vs(r, "date") = RESTODATUM
                            vs(r, "object") = New lstItem(rs1.Fields("fldobjectid").Value, rs1.Fields("fldobjectname").Value)
                        End If
                        vs(r, "reservation") = New lstItem(rs2.Fields("fldreservationid").Value, rs2.Fields("fldyear").Value & ", " & rs2.Fields("fldresnr").Value)
                        vs(r, "customer") = New lstItem(rs2.Fields("fldcustomer").Value, rs2.Fields("name").Value)
                        ' The begin date is checked first, so a stay that starts and ends on the
                        ' same day gets the begin-date label; the end-date label applies only on
                        ' the last day, and the third label covers the days in between.
                        If rs2.Fields("fldbegindate").Value = RESTODATUM Then
                            vs(r, "status") = "Aankomer"
                        Else

                            If rs2.Fields("fldenddate").Value = RESTODATUM Then
                                vs(r, "status") = "Vertrekker"
                            Else
                                vs(r, "status") = "Blijver"
                            End If
                        End If

                        vs(r, "persons") = rs2.Fields("persons").Value
                        vs(r, "remark") = rs2.Fields("fldextratext").Value
                        Needrow = True

                        rs2.MoveNext()
                    End While
                    rs2.Close()
                    ' Moves past the last row this object used, whether that row was filled by a
                    ' reservation or not.
                    r = r + 1
                    rs1.MoveNext()
                End While
                rs1.Close()
            Next

            ' With no section filter the title is the plain text; otherwise the section
            ' descriptions, joined with "/", are added in brackets.
            If sqlSections.Length = 0 Then
                Me.Text = IIf(_ML, clGlobal._TL(1406), "Object overzicht")

            Else
                'sections
                Dim secdescr As String = ""
                For Each ls In SelectedSections
                    If secdescr.Length > 0 Then secdescr = secdescr & "/"
                    secdescr = secdescr & ls.GetDescription
                Next
                Me.Text = IIf(_ML, clGlobal._TL(1407), "Object overzicht  [Secties : ") & secdescr & "]"
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Runs in Finally, so even after an error the grid is resized and drawing is switched
            ' back on.
            vs.AutoSizeCols()
            vs.AutoSizeRows()
            vs.Redraw = True
        End Try

    End Sub

    Private Sub frmListingObjectOverview_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If blnActivated = False Then
                Dim cm As New JalveRix.clCommon
                ' Sections are requested before the first load, so the initial listing already
                ' uses the chosen filter.
                SelectedSections = cm.GetSections

                Dim dbconn As ADODB.Connection
                dbconn = mysql.open()

                Loaddata(dbconn)
                mysql.Close(dbconn)
                blnActivated = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    Private Sub frmListingObjectOverview_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Merges this form's toolbar according to the current window state each time the client
        ' size changes.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListingObjectOverview_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge so the main toolbar no longer shows this form's buttons after it
        ' closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmListingObjectOverview_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Preview is hidden when VIRTUAL is set; printing stays available.
        If VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
        setMenu()
    End Sub

    ''' <summary>
    ''' Asks for the sections again and reloads using the current date range.
    ''' </summary>
    Private Sub btSections_Click(sender As Object, e As EventArgs) Handles btSections.Click
        Try
            Dim cm As New JalveRix.clCommon
            SelectedSections = cm.GetSections
            Dim dbConn As ADODB.Connection
            dbConn = mysql.open()

            Loaddata(dbConn)
            mysql.Close(dbConn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btSelectedDates_Click(sender As Object, e As EventArgs) Handles btSelectedDates.Click
        Try
            Dim cm As New JalveRix.clCommon
            ' Loaddata then reads whatever dtfrom and dtTill hold after Selectdates returns,
            ' together with the current sections.
            cm.Selectdates(dtfrom, dtTill)

            Dim dbConn As ADODB.Connection
            dbConn = mysql.open()

            Loaddata(dbConn)
            mysql.Close(dbConn)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Preview and print use the same PrintFlex call and differ only in the fourth argument; the
    ''' form title becomes the heading.
    ''' </summary>
    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(vs, Mainform, 0, True, Me.Text)
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(vs, Mainform, 0, False, Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintForm(Me)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim cm As New JalveRix.clCommon
        ' The form title, which includes any section list, is passed with the grid.
        cm.SaveExcel(vs, Me.Text)
    End Sub

    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try

            ' Row 0 is the header, and rows without a reservation hold no customer lstItem, so on
            ' those rows the button does nothing.
            If vs.Row > 0 AndAlso TypeOf (vs(vs.Row, "customer")) Is lstItem Then
                Dim db As ADODB.Connection = mysql.open()
                Mainform.showcustomer(db, CType(vs(vs.Row, "customer"), lstItem).GetID)
                mysql.Close(db)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            ' Uses the same guard as btCustomer, but showreservation needs no connection, so none
            ' is opened.
            If vs.Row > 0 Then
                If TypeOf (vs(vs.Row, "reservation")) Is lstItem Then
                    Mainform.showreservation(CType(vs(vs.Row, "reservation"), lstItem).GetID())
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub


End Class
