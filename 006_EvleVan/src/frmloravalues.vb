' Loads each non-deleted object's LoRa device, channel, on/off flag and pulse-per-unit value from
' tblobjects into the grid vs, one row per object in fldsort order. Each row keeps an lstItem
' carrying the object's ID, which the save step later uses to pick the row to update. OK
' normalises every row's values, writes them back while showing progress on the main form's bar,
' then closes the form; Cancel closes without saving. The other buttons print, preview or export
' the grid to Excel.
Imports JalveRix
Imports JalveRix.clsLibrary

Public Class frmloravalues
    Dim mysql As New clMySQL
    Dim Cm As New clCommon

    Private Sub frmloravalues_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLora()
    End Sub

    Private Sub LoadLora()
        Dim sql As String = "select fldobjectid,fldobjectname,fldloradevice,fldlorachannel,fldloraonoff,fldlorapulseperunit from tblobjects where flddeleted = 0 order by fldsort;"
        Dim conn As ADODB.Connection
        Dim rsD As ADODB.Recordset

        conn = mysql.open("", "", "", "", True)
        rsD = New ADODB.Recordset
        rsD.Open(sql, conn)
        ' Row 0 is the header, so data rows run from 1 to RecordCount.
        vs.Rows.Count = rsD.RecordCount + 1
        Dim r As Integer = 1
        Dim obj As lstItem
        Do While Not rsD.EOF
            ' The object cell holds an lstItem rather than plain text so saveLora can read the ID
            ' back with GetID.
            obj = New lstItem(rsD("fldobjectid").Value, rsD("fldobjectname").Value, "", 0)
            vs(r, "object") = obj
            vs(r, "deviceid") = rsD("fldloradevice").Value
            vs(r, "channel") = rsD("fldlorachannel").Value
            vs(r, "onoff") = CBool(rsD("fldloraonoff").Value)
            vs(r, "pulseperunit") = rsD("fldlorapulseperunit").Value
            r += 1
            rsD.MoveNext()
        Loop

        rsD.Close()
        mysql.Close(conn)
    End Sub

    Private Sub saveLora()
        Mainform.pbMain.Visible = True
        Dim conn As ADODB.Connection
        conn = mysql.open("", "", "", "", True)
        Dim T As Integer = vs.Rows.Count
        For i As Integer = 1 To vs.Rows.Count - 1
            ' T also counts the header row, so with 4 data rows (T=5) the bar steps 20, 40, 60,
            ' 80.
            Mainform.pbMain.Value = CInt((100 * i) / T)
            Application.DoEvents()
            Dim channel As Integer = 1
            ' Any channel other than 1, for example 3, is stored as 2.
            If vs(i, "channel") <> 1 Then channel = 2
            Dim onoff As String = "0"
            If vs(i, "onoff") = True Then onoff = "1"
            Dim pulseperunit As Integer = 0
            ' Blank or non-numeric entries are saved as 0.
            If IsNumeric(vs(i, "pulseperunit")) Then pulseperunit = CInt(vs(i, "pulseperunit"))
            Dim objekt As lstItem = vs(i, "object")
            ' Doubles backslashes and single quotes before the value is placed inside a quoted SQL
            ' literal.
            Dim deviceid As String = Replace(Replace(vs(i, "deviceid") & "", "\", "\\"), "'", "''")
            Dim sql As String = "update tblobjects set fldloradevice = '" & deviceid & "', fldlorachannel = " & channel & ", fldloraonoff = '" & onoff & "', fldlorapulseperunit = " & pulseperunit & " where fldobjectid = " & objekt.GetID() & ";"
            conn.Execute(sql)
        Next
        mysql.Close(conn)
        Mainform.pbMain.visible = False
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        saveLora()
        Me.Close()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim PP As New clPrintPreview
        PP.PrintFlex(vs, Me, 0001, False, Me.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim PP As New clPrintPreview
        ' Same call as printing except the fourth argument is True.
        PP.PrintFlex(vs, Me, 0001, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim PP As New clPrintPreview
        PP.PrintForm(Me, True)
    End Sub

    Private Sub btExcel_Click(sender As Object, e As EventArgs) Handles btExcel.Click
        Dim cmn As New clCommon
        cmn.SaveExcel(vs, "Electra", "aan/uit+meterstanden")
    End Sub
End Class
