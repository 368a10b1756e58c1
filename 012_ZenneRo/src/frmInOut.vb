' Shows two grids of reservations for one chosen day: vsIN holds those that begin on that day and
' vsOut those that end on it. Each row gives the in/out status, reservation, customer, objects,
' persons, open guarantee and amount still to pay. getInOut fills both grids from one shared SQL
' select list, and it runs when the form is activated, on refresh and whenever dtDate changes.
' Editing the status cell writes fldinout back to tblreservation and recolours the row. Both grids
' must have the same column layout, because column indexes and names taken from vsIN are also
' applied to vsOut.
Imports System.Windows.Forms
Imports ADODB
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports System
Imports JalveRix
Imports JalveRix.clsLibrary


Public Class frmInOut

    ''' <summary>
    ''' The day both queries filter on, formatted as yyyy-MM-dd. It starts at today's date, and
    ''' btbck, btfwd and btSelectedDates change it.
    ''' </summary>
    Private dtDate As Date = Now.Date
    ''' <summary>
    ''' Tested in frmInOut_Activated before getInOut is called there.
    ''' </summary>
    Private blnactivated As Boolean = False

    ''' <summary>
    ''' Form-level helpers used by event handlers. getInOut and some button handlers declare local
    ''' instances with the same names, which hide these fields.
    ''' </summary>
    Dim mysql As New JalveRix.clMySQL
    Dim cm As New JalveRix.clCommon

    ''' <summary>
    ''' Holds the menu item that setMenu created most recently. Each item keeps its grid column
    ''' index in Tag, so ColumnChanged and columnVisible can find the column in both grids.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem

    ''' <summary>
    ''' Runs only when clGlobal._ML is set. Captions, tooltips and grid column captions are replaced
    ''' by _TL entries, and each matching element in the IN and OUT halves gets the same index.
    ''' Translate must run before setMenu: the menu items take the column captions, and those
    ''' captions are also the keys used to store column visibility.
    ''' </summary>
    Private Sub Translate()
        Try

            If clGlobal._ML Then

                Me.Text = clGlobal._TL(1225) '"In/Uit"

                btSelectedDates.ToolTipText = clGlobal._TL(1226) '"Selecteer datum/periode"
                btbck.ToolTipText = clGlobal._TL(1227) '"Terug"
                btfwd.ToolTipText = clGlobal._TL(1228) '"vooruit"
                btColumn.ToolTipText = clGlobal._TL(1229) '"Tonen/Verbergen van kolommen"
                btrefresh.ToolTipText = clGlobal._TL(1230) '"vernieuwen"
                ToolStripLabel1.Text = clGlobal._TL(1231) 'Aankomers

                btReservationIN.ToolTipText = clGlobal._TL(1232) '"Reservatie oproepen"
                btCustomer.ToolTipText = clGlobal._TL(1233) '"Klantenkaart oproepen"
                btPrint.ToolTipText = clGlobal._TL(1234) '"Afdrukken"
                btPreview.ToolTipText = clGlobal._TL(1235) '"Afdrukvoorbeeld"
                btExport.ToolTipText = clGlobal._TL(1236) '"Exporteren naar Excel"

                ToolStripLabel2.Text = clGlobal._TL(1237)

                brReservationOut.ToolTipText = clGlobal._TL(1232) ' "Reservatie oproepen"
                btCustomerOut.ToolTipText = clGlobal._TL(1233) '"Klantenkaart oproepen"
                btPrintOut.ToolTipText = clGlobal._TL(1234) ' "Afdrukken"
                btPreviewOut.ToolTipText = clGlobal._TL(1235) ' "Afdrukvoorbeeld"
                btExportOut.ToolTipText = clGlobal._TL(1236) '"Exporteren naar Excel"

                Me.vsIN.Cols("inout").Caption = clGlobal._TL(1240) 'Status
                Me.vsIN.Cols("reservation").Caption = clGlobal._TL(1241) 'Reservatie
                Me.vsIN.Cols("customer").Caption = clGlobal._TL(1242) 'Klant
                Me.vsIN.Cols("to").Caption = clGlobal._TL(1243) 'Voor
                Me.vsIN.Cols("begindate").Caption = clGlobal._TL(1244) 'Van
                Me.vsIN.Cols("enddate").Caption = clGlobal._TL(1245) 'Tot
                Me.vsIN.Cols("objects").Caption = clGlobal._TL(1246) 'objecten
                Me.vsIN.Cols("persons").Caption = clGlobal._TL(1247) 'personen
                Me.vsIN.Cols("guarantee").Caption = clGlobal._TL(1248) 'borgsom
                Me.vsIN.Cols("topay").Caption = clGlobal._TL(1249) 'te betalen

                Me.vsOut.Cols("inout").Caption = clGlobal._TL(1240) 'Status
                Me.vsOut.Cols("reservation").Caption = clGlobal._TL(1241) 'reservatie
                Me.vsOut.Cols("customer").Caption = clGlobal._TL(1242) 'klant
                Me.vsOut.Cols("to").Caption = clGlobal._TL(1243) 'voor
                Me.vsOut.Cols("begindate").Caption = clGlobal._TL(1244) 'van
                Me.vsOut.Cols("enddate").Caption = clGlobal._TL(1245) 'tot
                Me.vsOut.Cols("objects").Caption = clGlobal._TL(1246) 'objecten
                Me.vsOut.Cols("persons").Caption = clGlobal._TL(1247) 'personen
                Me.vsOut.Cols("guarantee").Caption = clGlobal._TL(1248) 'borgsom
                Me.vsOut.Cols("topay").Caption = clGlobal._TL(1249) 'te betalen

            End If

        Catch ex As Exception
            ' Errors are reported through Errorhandler without the extra True argument that the
            ' other handlers pass.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the column show/hide drop-down from the columns of vsIN, starting at column 1. The
    ''' "to" column is hidden in both grids and gets no menu entry when clGlobal.ST1(86) is False.
    ''' Every other column gets a checkable item whose initial state comes from GetRegister under
    ''' the form name and the column caption, with 1 as the value passed last.
    ''' </summary>
    Private Sub setMenu()
        Dim vis As Boolean
        Dim noaccess As Boolean

        For i As Integer = 1 To vsIN.Cols.Count - 1

            vis = True

            'toegangsrechten: checken
            noaccess = vsIN.Cols(i).Name = "to" And clGlobal.ST1(86) = False
            ' Hidden columns are left out of the drop-down, so the user cannot switch them back on
            ' from the menu.
            If noaccess Then
                vsIN.Cols(i).Visible = False
                vsOut.Cols(i).Visible = False
                vis = False
            End If

            If vis Then

                column = New ToolStripMenuItem(vsIN.Cols(i).Caption)
                column.CheckOnClick = True

                ' The stored setting is looked up by caption, not by column name. A translated
                ' caption therefore reads and writes a different stored entry than the
                ' untranslated one.
                Dim vis2 = cm.GetRegister(Me.Name, vsIN.Cols(i).Caption, 1)
                column.Checked = vis2

                vsIN.Cols(i).Visible = vis2
                ' Index i comes from vsIN and is used unchanged on vsOut, which relies on both
                ' grids sharing the same column order.
                vsOut.Cols(i).Visible = vis2

                column.Tag = i
                btColumn.DropDownItems.Add(column)

                AddHandler column.Click, AddressOf ColumnChanged

            End If

        Next
    End Sub

    ''' <summary>
    ''' Reapplies the checked state of every drop-down item to both grids. getInOut calls it before
    ''' filling, so the visibility of each column again matches the menu after the grids are
    ''' cleared.
    ''' </summary>
    Private Sub columnVisible()
        For Each ts As ToolStripMenuItem In btColumn.DropDownItems
            Dim vis = ts.Checked
            Me.vsIN.Cols.Item(ts.Tag).visible = vis
            Me.vsOut.Cols.Item(ts.Tag).visible = vis
        Next
    End Sub
    ''' <summary>
    ''' Fired when an item is toggled. It shows or hides the column whose index is in Tag, in both
    ''' grids. It then stores the new state under the item text, which is the same caption key that
    ''' setMenu reads back.
    ''' </summary>
    Private Sub ColumnChanged(sender As Object, e As EventArgs) Handles column.Click
        Dim vis = DirectCast(sender, ToolStripMenuItem).Checked
        Me.vsIN.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = vis
        Me.vsOut.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = vis

        cm.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, vis) ' register instellingen
    End Sub

    Private Sub frmInOut_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try

            If blnactivated = False Then
                getInOut()
                ' Because the flag is written back as False, the check in the If above passes on
                ' every activation, so the grids are reloaded each time the form gets focus.
                blnactivated = False
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Lets cm.MergeToolbar merge or unmerge ToolStrip1 depending on the current WindowState;
    ''' FormClosing undoes the merge.
    ''' </summary>
    Private Sub frmInOut_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmInOut_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes ToolStrip1 back out of the main form's toolstrip, so no merged buttons remain
        ' after the form is gone.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' The order matters here: captions are translated first, then styles and the status combo are
    ''' set up, and only then is the column menu built from the translated captions.
    ''' </summary>
    Private Sub frmInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Translate()

        ' In clGlobal.VIRTUAL mode both preview buttons are hidden, so only print and export
        ' remain.
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
            btPreviewOut.Visible = False
        End If

        txtDate.Text = dtDate

        ' Styles belong to one grid, so "in" and "out" are added to vsIN and to vsOut separately.
        ' Green marks status IN (fldinout 1) and red marks UIT (fldinout 2).
        Dim inin = Me.vsIN.Styles.Add("in")
        Dim inout = Me.vsOut.Styles.Add("in")

        Dim outin = Me.vsIN.Styles.Add("out")
        Dim outout = Me.vsOut.Styles.Add("out")

        Me.vsIN.Styles.Item("in").BackColor = Color.LightGreen
        Me.vsIN.Styles.Item("in").ForeColor = Color.Black

        Me.vsOut.Styles.Item("in").BackColor = Color.LightGreen
        Me.vsOut.Styles.Item("in").ForeColor = Color.Black

        Me.vsIN.Styles.Item("out").BackColor = Color.Red
        Me.vsIN.Styles.Item("out").ForeColor = Color.Black

        Me.vsOut.Styles.Item("out").BackColor = Color.Red
        Me.vsOut.Styles.Item("out").ForeColor = Color.Black


        ' The combo entries must match the strings that getInOut writes and that the AfterEdit
        ' handlers compare against. The mapping is "---" for fldinout 0, "IN" for 1 and "UIT" for
        ' 2.
        DirectCast(Me.vsIN.Cols("inout"), RowCol).ComboList = "---|IN|UIT"
        DirectCast(Me.vsOut.Cols("inout"), RowCol).ComboList = "---|IN|UIT"

        setMenu()

        ' The "icy" column is only made visible when clGlobal.ST1(270) is set. The same setting
        ' adds the icystatus column to the query in getInOut.
        If clGlobal.ST1(270) Then
            DirectCast(Me.vsIN.Cols("icy"), RowCol).Visible = True
            DirectCast(Me.vsOut.Cols("icy"), RowCol).Visible = True
        End If

    End Sub

    Private Sub btSelectedDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectedDates.Click
        Dim cm As New JalveRix.clCommon

        ' dtDate is passed to SelectDate, and the grids are reloaded only when SelectDate returns
        ' True.
        If cm.SelectDate(dtDate, "") = True Then
            txtDate.Text = dtDate
            getInOut()
        End If
    End Sub


    ''' <summary>
    ''' Reloads both grids for dtDate. Arrivals are reservations whose fldbegindate equals dtDate
    ''' and departures those whose fldenddate equals it. Deleted reservations and those with
    ''' fldcustomer 0 are skipped, and rows are sorted by customer name. Both queries use the same
    ''' select list built in strSQL.
    ''' </summary>
    Private Sub getInOut()
        Dim mysql As New JalveRix.clMySQL
        Dim dbconn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try

            dbconn = mysql.open("", "", "", "", True)
            Dim cm As New JalveRix.clCommon
            Dim j As Integer
            Dim strSQL As String
            Dim guaranty As Double 'borgsom
            Dim calc As Double ' berekening
            Dim invoiced As Double ' gefactureerd
            Dim payed As Double ' betaald
            Dim topay As Double ' te betalen

            ' Redraw stays off while every cell is written. It is switched back on in Finally, so
            ' the grids are not left frozen after an error.
            vsIN.Redraw = False
            vsOut.Redraw = False

            If vsIN.Rows.Count > 1 Then
                ' Clears data and styles from row 1 and column 1 onward. Row 0 (the captions) and
                ' column 0 are kept.
                vsIN.Clear(ClearFlags.All, 1, 1, vsIN.Rows.Count - 1, vsIN.Cols.Count - 1)
            End If

            If vsOut.Rows.Count > 1 Then
                vsOut.Clear(ClearFlags.All, 1, 1, vsOut.Rows.Count - 1, vsOut.Cols.Count - 1)
            End If

            columnVisible()


            Dim cell As C1.Win.C1FlexGrid.CellRange

            ' The customer name and the "to" name come from the contact with fldindex 0 of
            ' fldcustomer and fldtoid. Persons is adults plus both child fields. Each money figure
            ' is a correlated subquery per reservation, so it returns NULL when there are no
            ' matching rows.
            strSQL = " SELECT tblreservation.fldreservationid,tblreservation.fldyear,tblreservation.fldresnr, tblreservation.fldcustomer,tblreservation.fldlinkedreservationid, (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name, tblreservation.fldtoid, (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts WHERE tblcustomercontacts.fldcustomerid = tblreservation.fldtoid and tblcustomercontacts.fldindex =0) as fldto, tblreservation.fldbegindate, tblreservation.fldenddate,(tblreservation.fldadults+tblreservation.fldchild1+tblreservation.fldchild2)as persons,fldinout,"
            ' Only guarantees with fldvalidated = 0 are counted, as the sum of quantity times
            ' price.
            strSQL &= "(select sum(fldqty*fldprice) from tblguarantees where tblguarantees.fldreservationid = tblreservation.fldreservationid and tblguarantees.fldvalidated = 0) as guarantee,"
            strSQL &= "(select sum(fldqty*fldnights*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid) as calc,"
            strSQL &= "(select sum(fldqty*fldnights*fldprice) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid) as invoiced,"
            strSQL &= "(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldreservationid = tblreservation.fldreservationid)as payed"

            If clGlobal.ST1(270) Then
                ' objectid is the first object of the reservation (limit 1). icystatus is read
                ' from tblenergysettings for that object with fldtype 1.
                strSQL &= ",(select fldobjectid from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid limit 1) as objectid,(select fldicycurstatus from tblenergysettings where tblenergysettings.fldobjectid = objectid and fldtype = 1) as icystatus "

            End If

            ' The date is inserted as a literal in yyyy-MM-dd form. The two statements differ only
            ' in comparing fldbegindate or fldenddate.
            Dim strSQLIN As String = strSQL & " FROM tblreservation where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 AND tblreservation.fldbegindate = '" & Format(dtDate, "yyyy-MM-dd") & "' ORDER BY name;"
            Dim strSQLOUT As String = strSQL & " FROM tblreservation where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 AND tblreservation.fldenddate = '" & Format(dtDate, "yyyy-MM-dd") & "' ORDER BY name;"

            rs = New ADODB.Recordset
            rs.Open(strSQLIN, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            ' Row 0 holds the captions, so records go into rows 1 to RecordCount, which is why j
            ' starts at 1.
            Me.vsIN.Rows.Count = rs.RecordCount + 1

            j = 1
            Do While Not rs.EOF

                ' The style is applied to the whole row from column 1 to the last column, so the
                ' status colour covers every data cell. Any fldinout value other than 0, 1 or 2
                ' leaves the row unstyled and the status cell empty.
                cell = Me.vsIN.GetCellRange(j, 1, j, vsIN.Cols.Count - 1)

                Select Case rs.Fields("fldinout").Value
                    Case 0
                        cell.Style = vsIN.Styles("normal")
                        vsIN(j, "inout") = "---"
                    Case 1
                        cell.Style = vsIN.Styles("in")
                        vsIN(j, "inout") = "IN"
                    Case 2
                        cell.Style = vsIN.Styles("out")
                        vsIN(j, "inout") = "UIT"

                End Select

                cell = Nothing

                ' Reservation, customer and "to" cells hold lstItem objects with a database id and
                ' display text. GetReservation, GetCustomer and the AfterEdit handlers read the id
                ' back through GetID.
                vsIN(j, "reservation") = New clsLibrary.lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value)
                vsIN(j, "customer") = New clsLibrary.lstItem(rs.Fields("fldcustomer").Value, rs.Fields("name").Value)
                ' With fldtoid 0 the "to" cell is left empty rather than holding an lstItem.
                If rs.Fields("fldtoid").Value <> 0 Then
                    vsIN(j, "to") = New clsLibrary.lstItem(rs.Fields("fldtoid").Value, rs.Fields("fldto").Value)
                End If
                vsIN(j, "begindate") = rs.Fields("fldbegindate").Value
                vsIN(j, "enddate") = rs.Fields("fldenddate").Value
                ' For a linked reservation the objects shown are those of the linked reservation,
                ' prefixed with "(B) = ".
                If rs.Fields("fldlinkedreservationid").Value = 0 Then
                    vsIN(j, "objects") = cm.GetReservationObjects(dbconn, rs.Fields("fldreservationid").Value)
                Else
                    vsIN(j, "objects") = "(B) = " & cm.GetReservationObjects(dbconn, rs.Fields("fldlinkedreservationid").Value)
                End If
                vsIN(j, "persons") = rs.Fields("persons").Value

                ' A NULL subquery sum becomes 0, so every total is a number even for a reservation
                ' without guarantees, products, invoices or payments.
                guaranty = IIf(IsDBNull(rs.Fields("guarantee").Value), 0, rs.Fields("guarantee").Value)
                calc = IIf(IsDBNull(rs.Fields("calc").Value), 0, rs.Fields("calc").Value)
                invoiced = IIf(IsDBNull(rs.Fields("invoiced").Value), 0, rs.Fields("invoiced").Value)
                payed = IIf(IsDBNull(rs.Fields("payed").Value), 0, rs.Fields("payed").Value)
                ' Amount still to pay is the product total plus the invoiced total minus the
                ' payments. For example, calc 300, invoiced 0 and payed 100 give 200, shown
                ' rounded to two decimals.
                topay = calc + invoiced - payed

                vsIN(j, "guarantee") = Math.Round(guaranty, 2)
                vsIN(j, "topay") = Math.Round(topay, 2)

                If clGlobal.ST1(270) Then
                    ' A missing energy setting counts the same as status 0 and shows "uit"; any
                    ' other value shows "aan".
                    If IsDBNull(rs.Fields("icystatus").Value) OrElse rs.Fields("icystatus").Value = 0 Then
                        vsIN(j, "icy") = "uit"
                    Else
                        vsIN(j, "icy") = "aan"
                    End If

                End If

                j += 1
                rs.MoveNext()
            Loop
            rs.Close()


            rs = New ADODB.Recordset
            rs.Open(strSQLOUT, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            ' The departures grid is filled the same way as the arrivals grid. The only difference
            ' is that the status style is applied after the other cells are written instead of
            ' before.
            Me.vsOut.Rows.Count = rs.RecordCount + 1

            j = 1
            Do While Not rs.EOF

                vsOut(j, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value)
                vsOut(j, "customer") = New lstItem(rs.Fields("fldcustomer").Value, rs.Fields("name").Value)
                If rs.Fields("fldtoid").Value <> 0 Then
                    vsOut(j, "to") = New lstItem(rs.Fields("fldtoid").Value, rs.Fields("fldto").Value)
                End If
                vsOut(j, "begindate") = rs.Fields("fldbegindate").Value
                vsOut(j, "enddate") = rs.Fields("fldenddate").Value
                If rs.Fields("fldlinkedreservationid").Value = 0 Then
                    vsOut(j, "objects") = cm.GetReservationObjects(dbconn, rs.Fields("fldreservationid").Value)
                Else
                    vsOut(j, "objects") = "(B) = " & cm.GetReservationObjects(dbconn, rs.Fields("fldlinkedreservationid").Value)
                End If
                vsOut(j, "persons") = rs.Fields("persons").Value

                cell = Me.vsOut.GetCellRange(j, 1, j, vsOut.Cols.Count - 1)

                Select Case rs.Fields("fldinout").Value

                    Case 0
                        vsOut(j, "inout") = "---"
                        cell.Style = vsOut.Styles("normal")
                    Case 1
                        vsOut(j, "inout") = "IN"
                        cell.Style = vsOut.Styles("in")
                    Case 2
                        vsOut(j, "inout") = "UIT"
                        cell.Style = vsOut.Styles("out")

                End Select

                guaranty = IIf(IsDBNull(rs.Fields("guarantee").Value), 0, rs.Fields("guarantee").Value)
                calc = IIf(IsDBNull(rs.Fields("calc").Value), 0, rs.Fields("calc").Value)
                invoiced = IIf(IsDBNull(rs.Fields("invoiced").Value), 0, rs.Fields("invoiced").Value)
                payed = IIf(IsDBNull(rs.Fields("payed").Value), 0, rs.Fields("payed").Value)
                topay = calc + invoiced - payed

                vsOut(j, "guarantee") = Math.Round(guaranty, 2)
                vsOut(j, "topay") = Math.Round(topay, 2)

                If clGlobal.ST1(270) Then
                    If IsDBNull(rs.Fields("icystatus").Value) OrElse rs.Fields("icystatus").Value = 0 Then
                        vsOut(j, "icy") = "uit"
                    Else
                        vsOut(j, "icy") = "aan"
                    End If

                End If

                j += 1
                rs.MoveNext()
            Loop
            rs.Close()

            ' The normal path closes the connection here. Finally closes the recordset and the
            ' connection only if an exception left them open.
            mysql.Close(dbconn)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
            ' Columns are auto-sized from column 1 on, after the data is in place, whether or not
            ' loading succeeded.
            vsIN.AutoSizeCols(1)
            vsOut.AutoSizeCols(1)

            vsIN.Redraw = True
            vsOut.Redraw = True
        End Try
    End Sub

    Private Sub btReservationIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservationIN.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            GetReservation(dbconn, Me.vsIN)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reservation of the current row in the main form. The header row and rows whose
    ''' reservation cell does not hold an lstItem, such as cleared rows, are ignored.
    ''' </summary>
    Private Sub GetReservation(ByVal dbconn As ADODB.Connection, lVS As C1FlexGrid)
        Try
            If lVS.Row > 0 Then
                If TypeOf lVS.Item(lVS.Row, "reservation") Is lstItem Then
                    clGlobal.Mainform.showreservation(DirectCast(lVS.Item(lVS.Row, "reservation"), lstItem).GetID)
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Only edits in column 1 are handled. The chosen text is turned back into fldinout (0, 1 or
    ''' 2), fldchangedate is set to now(), and the row gets the matching style. Rows without a
    ''' reservation lstItem, or whose id is 0 or less, are not written.
    ''' </summary>
    Private Sub vsIN_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsIN.AfterEdit

        If e.Col = 1 Then

            Dim dbconn As ADODB.Connection = Nothing
            Try
                Dim li As lstItem = DirectCast(vsIN.Item(e.Row, "reservation"), lstItem)

                If Not IsNothing(li) Then
                    Dim resID = li.GetID
                    If resID > 0 Then

                        Dim cell = Me.vsIN.GetCellRange(e.Row, 1, e.Row, vsIN.Cols.Count - 1)
                        Dim value As String = vsIN(e.Row, e.Col)

                        dbconn = mysql.open("", "", "", "", True)

                        ' A value outside the three combo entries writes nothing and leaves the
                        ' style unchanged, but the connection is still opened and closed.
                        If value = "---" Then
                            dbconn.Execute("update tblreservation set fldinout = 0, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsIN.Styles("normal")

                        ElseIf value = "IN" Then
                            dbconn.Execute("update tblreservation set fldinout = 1, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsIN.Styles("in")

                        ElseIf value = "UIT" Then
                            dbconn.Execute("update tblreservation set fldinout = 2, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsIN.Styles("out")

                        End If

                        mysql.Close(dbconn)

                    End If
                End If

            Catch ex As Exception
                If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
                mysql.Errorhandler(ex.Message, ex.ToString, True)
                ' After any failure the connection is closed if it is open, the error is reported,
                ' and the whole form closes.
                Me.Close()
            End Try
        End If

    End Sub


    Private Sub vsIN_DoubleClick(sender As Object, e As EventArgs) Handles vsIN.DoubleClick
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' sender is the grid that was double-clicked, so GetReservation uses its current row.
            GetReservation(dbconn, sender)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    Private Sub brReservationOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brReservationOut.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            GetReservation(dbconn, Me.vsOut)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same as vsIN_AfterEdit but for the departures grid. Both handlers write the same field, so
    ''' the status set in one grid is also what the other grid shows after its next reload.
    ''' </summary>
    Private Sub vsOut_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsOut.AfterEdit

        If e.Col = 1 Then 'column 0 is selector

            Dim dbconn As ADODB.Connection = Nothing
            Try
                Dim li As lstItem = DirectCast(vsOut.Item(e.Row, "reservation"), lstItem)

                If Not IsNothing(li) Then
                    Dim resID = li.GetID
                    If resID > 0 Then

                        Dim cell = Me.vsOut.GetCellRange(e.Row, 1, e.Row, vsOut.Cols.Count - 1)
                        Dim value As String = vsOut(e.Row, e.Col)

                        dbconn = mysql.open("", "", "", "", True)

                        If value = "---" Then
                            dbconn.Execute("update tblreservation set fldinout = 0, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsOut.Styles("normal")

                        ElseIf value = "IN" Then
                            dbconn.Execute("update tblreservation set fldinout = 1, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsOut.Styles("in")

                        ElseIf value = "UIT" Then
                            dbconn.Execute("update tblreservation set fldinout = 2, fldchangedate = now() where fldreservationid = " & resID & ";")
                            cell.Style = vsOut.Styles("out")

                        End If

                        mysql.Close(dbconn)

                    End If
                End If


            Catch ex As Exception
                If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
                mysql.Errorhandler(ex.Message, ex.ToString, True)
                Me.Close()
            End Try

        End If

    End Sub

    Private Sub vsOut_DoubleClick(sender As Object, e As EventArgs) Handles vsOut.DoubleClick
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            GetReservation(dbconn, sender)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the customer of the current row. The customer cell is cast directly to lstItem without
    ''' a type check, so a row without an lstItem raises an exception, which Errorhandler reports.
    ''' </summary>
    Private Sub GetCustomer(lvs As C1FlexGrid)
        Try
            If lvs.Row > 0 Then
                Dim dbconn = mysql.open("", "", "", "", True)
                clGlobal.Mainform.showcustomer(dbconn, DirectCast(lvs.Item(lvs.Row, "customer"), lstItem).GetID)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        GetCustomer(Me.vsIN)
    End Sub

    Private Sub btCustomerOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomerOut.Click
        GetCustomer(Me.vsOut)
    End Sub


    ''' <summary>
    ''' Preview and print make the same PrintFlex call with the grid and a title made from the shown
    ''' date. They differ only in the fourth argument: True here, False in btPrint_Click.
    ''' </summary>
    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(Me.vsIN, clGlobal.Mainform, PrintGridFlags.ActualSize, True, "Aankomers : " & txtDate.Text, True)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(Me.vsIN, clGlobal.Mainform, PrintGridFlags.ActualSize, False, "Aankomers : " & txtDate.Text, True)
    End Sub

    ''' <summary>
    ''' Prints the whole form rather than a grid. ToolStripMenuItem1_Click makes the same call.
    ''' </summary>
    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cm As New JalveRix.clCommon
        ' Exports the arrivals grid under the name "Aankomers" to a sheet named "Sheet1".
        cm.SaveExcel(Me.vsIN, "Aankomers", "Sheet1")
    End Sub

    Private Sub btPreviewOut_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreviewOut.ButtonClick
        Dim pp As New JalveRix.clPrintPreview
        ' The departures grid uses the same pattern as the arrivals buttons, with the title prefix
        ' "Vertrekkers".
        pp.PrintFlex(Me.vsOut, clGlobal.Mainform, PrintGridFlags.ActualSize, True, "Vertrekkers : " & txtDate.Text, True)
    End Sub

    Private Sub btPrintOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintOut.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(Me.vsOut, clGlobal.Mainform, PrintGridFlags.ActualSize, False, "Vertrekkers : " & txtDate.Text, True)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    Private Sub btExportOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportOut.Click
        Dim cm As New JalveRix.clCommon
        cm.SaveExcel(Me.vsOut, "Vertrekkers", "Sheet1")
    End Sub

    ''' <summary>
    ''' Reloads both grids for the current dtDate; the date itself does not change.
    ''' </summary>
    Private Sub btrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btrefresh.Click
        getInOut()
    End Sub

    Private Sub vsIN_Click(sender As Object, e As EventArgs) Handles vsIN.Click

    End Sub

    Private Sub vsOut_Click(sender As Object, e As EventArgs) Handles vsOut.Click

    End Sub

    Private Sub btbck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbck.Click
        ' Moves the selected day back by one, updates the date box and reloads both grids.
        ' btfwd_Click does the same one day forward.
        dtDate = dtDate.AddDays(-1)
        txtDate.Text = dtDate
        getInOut()
    End Sub

    Private Sub btfwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btfwd.Click
        dtDate = dtDate.AddDays(1)
        txtDate.Text = dtDate
        getInOut()
    End Sub
    ''' <summary>
    ''' Closing the form also raises FormClosing, which reverts the toolbar merge.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Close()
    End Sub
End Class
