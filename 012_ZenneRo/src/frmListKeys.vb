' Shows every key row in the grid vs with its customer, that customer's latest reservation, a
' linked object name and three extra fields, and lets the user print, preview or export that grid
' to Excel. LoadList builds one SQL query with correlated subqueries and reads it row by row into
' vs. It runs from the Activated handler while blnloaded is False. The form's ToolStrip1 is merged
' into the main form's toolstrip on resize, and the merge is undone when the form closes.
Imports System.windows.forms
Imports JalveRix
Imports ADODB


Public Class frmListKeys
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Guards LoadList in the Activated handler, which loads only while this is False.
    ''' </summary>
    Dim blnloaded As Boolean = False
    Dim cm As New clCommon
    Private Sub frmListKeys_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If blnloaded = False Then LoadList()
    End Sub

    Private Sub frmListKeys_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmListKeys_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListKeys_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In VIRTUAL mode only the preview button is hidden, so printing and Excel export stay
        ' available.
        If VIRTUAL = True Then
            btPreview.Visible = False
        End If
    End Sub

    Private Sub LoadList()
        Dim fout As String = ""
        Dim i As Integer
        Dim resnr As String
        Try
            Cursor = Cursors.WaitCursor
            vs.Redraw = False
            fout = "select tblkeys.fldid,tblkeys.fldkey,tblkeys.fldextra1,tblkeys.fldextra2,tblkeys.fldextra3,tblkeys.fldcustomerid,"
            fout = fout & "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblkeys.fldcustomerid and tblcustomercontacts.fldindex = 0) as fldname,"
            ' reservationid is the customer's reservation with the latest fldbegindate, or 0 when
            ' there is none; the resnr and object subqueries below reuse this alias.
            fout = fout & "ifnull((select fldreservationid from tblreservation where tblreservation.fldcustomer = tblkeys.fldcustomerid order by fldbegindate desc limit 1),0) as reservationid,"
            fout = fout & "ifnull((select trim(concat(fldyear,', ',fldresnr)) from tblreservation where tblreservation.fldreservationid = reservationid),'') as resnr,"
            fout = fout & "(select fldobjectname from tblobjects left join tblreservationobjects on tblobjects.fldobjectid = tblreservationobjects.fldobjectid where tblreservationobjects.fldreservationid = reservationid limit 1) as object"
            ' Rows sort by object name, then customer name, then fldindex.
            fout = fout & "  from tblkeys order by object,fldname,fldindex;"


            Dim cnSql = mysql.open("", "", "", "", True)
            Dim rsSql = New Recordset
            Try
            rsSql.Open(fout, cnSql, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Adds one extra row because row 0 is the header, and filling starts at i = 1.
            vs.Rows.Count = rsSql.RecordCount + 1
            Dim lng As Long
            i = 1
            Do While Not rsSql.EOF
                vs(i, "id") = rsSql.Fields("fldid").Value
                vs(i, "key") = rsSql.Fields("fldkey").Value
                ' A customer id above 0 fills customer, reservation and extras. Otherwise the row
                ' gets a "-----" placeholder with id "0", and the reservation and extra cells stay
                ' empty.
                If rsSql.Fields("fldcustomerid").Value > 0 Then
                    vs(i, "customer") = New clsLibrary.lstItem(rsSql.Fields("fldcustomerid").Value, rsSql.Fields("fldname").Value, "", 0)
                    If rsSql.Fields("reservationid").Value > 0 Then
                        lng = rsSql.Fields("reservationid").Value
                        ' ADO type 204 is a binary field, so it is converted with ByteTostring
                        ' before display; any other type is used as it is.
                        If rsSql.Fields("resnr").Type = 204 Then
                            resnr = cm.ByteTostring(rsSql.Fields("resnr").Value)
                        Else
                            resnr = rsSql.Fields("resnr").Value
                        End If
                        vs(i, "reservation") = resnr
                        vs(i, "object") = rsSql.Fields("object").Value
                    End If
                    vs(i, "extra1") = rsSql.Fields("fldextra1").Value
                    vs(i, "extra2") = rsSql.Fields("fldextra2").Value
                    vs(i, "extra3") = rsSql.Fields("fldextra3").Value

                Else
                    vs(i, "customer") = New clsLibrary.lstItem("0", "-----", "", 0)
                End If
                i += 1
                rsSql.MoveNext()
            Loop
            Finally
                ' Closes the recordset only if it is open, so a failed Open does not raise a
                ' second error here; the connection is always handed back to mysql.Close.
                If (rsSql.State And ObjectStateEnum.adStateOpen) <> 0 Then rsSql.Close()
                mysql.Close(cnSql)
            End Try

        Catch ex As Exception
            ' Passes the query text in fout, so the failing SQL is reported along with the error.
            mysql.Errorhandler(ex.Message, ex.ToString, True, fout, 0, False, False)
        Finally
            ' Runs even after an error, so the cursor and grid redraw are always restored.
            Cursor = Cursors.Default
            vs.AutoSizeCols()
            vs.Redraw = True
        End Try
    End Sub


    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim clp As New clPrintPreview
        ' The fourth argument False sends the grid straight to the printer, where btPreview passes
        ' True to show a preview.
        clp.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim clp As New clPrintPreview
        clp.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub btExcel_Click(sender As Object, e As EventArgs) Handles btExcel.Click
        ' Exports vs with the form caption as title and "Sleutels" as the sheet name.
        cm.SaveExcel(vs, Me.Text, "Sleutels")
    End Sub
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
