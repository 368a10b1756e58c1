' Shows insurance-policy rows from tblassurance in the grid vs and lets the user print, preview or
' export them. The Load event calls LoadData once, which runs a single query through the shared
' mysql helper and copies each record into a grid row. The button and menu handlers only read the
' filled grid or the form itself, so they show whatever LoadData last loaded. Nothing reloads the
' grid after the form opens.
#Region "Option Statements"
Option Explicit On
#End Region


#Region "Imports statements"
Imports ZallaLio
Imports JalveRix
Imports C1.Win.C1FlexGrid
#End Region

Public Class frmListingAssurance
#Region "Declarations"
    ''' <summary>
    ''' Shared database helper for the whole form. LoadData opens and closes its connection through
    ''' it, and both catch blocks report errors through its Errorhandler.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
#End Region

#Region "Events"
    '########################################################
    'LOAD EVENT
    '########################################################
    Private Sub frmListingAssurance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled only here, so the data is a snapshot taken when the form opens.
        LoadData()
    End Sub

#End Region

#Region "Methods"
    '########################################################
    'LOAD DATA 
    '########################################################
    Private Sub LoadData()
        Dim TmpString As String = ""
        Try
            Dim common As clCommon
            Dim localQuery As String
            Dim mydb As ADODB.Connection
            Dim rs As ADODB.Recordset
            Dim StartDate As Date = Now().Date
            Dim teller As Integer

            vs.Redraw = False
            ' Keeps only the header row (row 0), which clears any earlier data rows before new
            ' ones are added.
            vs.Rows.Count = 1

            Me.Cursor = Cursors.WaitCursor
            common = New clCommon
            ' The first half of the UNION joins to b, which keeps only each customer's row with
            ' the highest fldpolisid, and only for customers who have a non-deleted reservation
            ' covering today whose fldtype is not 8. The second half adds every policy whose
            ' fldvalidtill is today or later. UNION drops identical rows, so a policy that matches
            ' both halves appears once. The name comes from the contact with fldindex 0, or '?' if
            ' there is none. The reservation fields come from one covering reservation chosen by
            ' LIMIT 1, or an empty string or 0 if none is found. The final ORDER BY sorts the
            ' combined result.
            localQuery = "select  a.*,ifnull((select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where fldcustomerid = a.fldcustomerid and fldindex = 0),'?') as fldname, " &
                "ifnull((select concat(fldyear,', ',fldresnr) from tblreservation where flddeleted = 0 and fldcustomer = a.fldcustomerid and fldbegindate <= curdate() and fldenddate >= curdate() and fldtype <> " & 8 & " limit 1),'')as reservation," &
                "ifnull((select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer = a.fldcustomerid and fldbegindate <= curdate() and fldenddate >= curdate() and fldtype <> " & 8 & " limit 1),0)as reservationid, " &
                " ifnull((select group_concat(fldobjectname order by tblobjects.fldsort separator ', ')" &
                "                from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid " &
                "               where fldreservationid = reservationid),'') as objects " &
                " from " &
                " tblassurance as a " &
                " inner Join (select fldcustomerid, max(fldpolisid) as maxid from tblassurance group by fldcustomerid) as b on a.fldpolisid = b.maxid " &
                " where a.fldcustomerid in (select fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldtype <> " & 8 & " and fldbegindate <= curdate() and fldenddate >= curdate()) union select  *,ifnull((select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where fldcustomerid = tblassurance.fldcustomerid and fldindex = 0),'?') as fldname, " &
                "ifnull((select concat(fldyear,', ',fldresnr) from tblreservation where flddeleted = 0 and fldcustomer = tblassurance.fldcustomerid and fldbegindate <= curdate() and fldenddate >= curdate() and fldtype <> 8 limit 1),'')as reservation," &
                "ifnull((select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer = tblassurance.fldcustomerid and fldbegindate <= curdate() and fldenddate >= curdate() and fldtype <> 8 limit 1),0)as reservationid, " &
                " ifnull((select group_concat(fldobjectname order by tblobjects.fldsort separator ', ')                " &
                "from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid " &
                "where fldreservationid = reservationid),'') as objects  " &
                " from " &
                " tblassurance where fldvalidtill >= curdate() order by fldname;"

            mydb = mysql.open("", "", "", "", True)
            vs.Redraw = False

            Try
                rs = New ADODB.Recordset
                ' In ADO, 0 and 1 are the forward-only cursor type and the read-only lock type.
                rs.Open(localQuery, mydb, 0, 1)
                ' Sizes the grid to one row per record plus the header, so record n goes into row
                ' n.
                vs.Rows.Count = rs.RecordCount + 1
                teller = 0

                ' teller starts at 0 and is raised before each write, so the first record lands in
                ' row 1, below the header. Each named column must exist in the grid.
                While Not rs.EOF
                    teller = teller + 1
                    vs(teller, "fldcustomerid") = rs.Fields("fldcustomerid").Value
                    vs(teller, "fldname") = rs.Fields("fldname").Value
                    vs(teller, "reservationid") = rs.Fields("reservationid").Value
                    vs(teller, "reservation") = rs.Fields("reservation").Value
                    vs(teller, "objects") = rs.Fields("objects").Value
                    vs(teller, "fldpolisnumber") = rs.Fields("fldpolisnumber").Value
                    vs(teller, "fldvalidfrom") = rs.Fields("fldvalidfrom").Value
                    vs(teller, "fldvalidtill") = rs.Fields("fldvalidtill").Value
                    vs(teller, "fldvendor") = rs.Fields("fldvendor").Value
                    vs(teller, "fldinfo") = rs.Fields("fldinfo").Value
                    vs(teller, "fldextra") = rs.Fields("fldextra").Value
                    rs.MoveNext()
                End While
                rs.Close()
            Catch ex As Exception
                ' Because this error is caught here, control still reaches mysql.Close below after
                ' a failed query or a failed read.
                mysql.Errorhandler(ex.Message, ex.ToString, True, TmpString, 0, False, False)
            Finally
                ' Runs on success and on failure, so columns are sized and drawing is turned back
                ' on either way.
                vs.AutoSizeCols(1)
                vs.Redraw = True
            End Try
            mysql.Close(mydb)
        Catch ex As Exception
            ' Catches failures outside the inner block, such as opening the connection. The
            ' Finally below restores drawing and the cursor on every path.
            mysql.Errorhandler(ex.Message, ex.ToString, True, TmpString, 0, False, False)
        Finally
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Click events"
    '######################################################################################
    'END OF FORM
    '######################################################################################
    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        'print grid
        Dim cpPrint As New JalveRix.clPrintPreview
        ' Same call as btPrint_Click except the fourth argument is True here, against False there.
        ' The form caption is passed as the title.
        cpPrint.PrintFlex(vs,
                          JalveRix.clGlobal.Mainform,
                          C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cpPrint As New JalveRix.clPrintPreview
        ' Prints the whole form through the same print helper, not just the grid.
        cpPrint.PrintForm(Me, True)
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        'print grid
        Dim cpPrint As New JalveRix.clPrintPreview
        cpPrint.PrintFlex(vs,
                          JalveRix.clGlobal.Mainform,
                          C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, False, Me.Text, False)
    End Sub

    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        Dim common = New clCommon
        ' Passes the grid, the form caption and the sheet name "Sheet1" to the export helper.
        common.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub

#End Region

End Class
