''' <summary>
''' Fills the grid vs with the non-deleted rows of tblobjects and writes its two numeric columns
''' back row by row. LoadValvaDex has to run before saving, because SaveValvaDex takes each row's
''' object id from the item that loading stored in the "object" column. Load and save each open
''' their own connection and close it in Finally. Print, preview and export hand the grid to shared
''' helpers.
''' </summary>
Public Class frmdValvaDexObjects
    Dim cm As New JalveRix.clCommon
    Dim mysql As New JalveRix.clMySQL
    Public Sub LoadValvaDex()
        Dim oconnect As ADODB.Connection
        oconnect = mysql.open()
        Try
            Dim ssql As String
            ssql = "select fldobjectid,fldobjectname,fldbeflex01,fldbeflex02 from tblobjects where flddeleted = 0 order by fldsort;"
            Dim rs As New ADODB.Recordset
            rs.Open(ssql, oconnect, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so the grid gets one extra row. With 5 records that gives 6
            ' rows, and data sits in rows 1 to 5.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            Do While Not rs.EOF
                ' The item keeps both the id and the name, so the grid can show the name while
                ' SaveValvaDex still gets the id through GetID.
                Dim item As JalveRix.clsLibrary.lstItem = New JalveRix.clsLibrary.lstItem(rs.Fields("fldobjectid").Value, rs.Fields("fldobjectname").Value, "", 0)
                vs(i, "object") = item
                vs(i, "valvadex01") = rs.Fields("fldbeflex01").Value
                vs(i, "valvadex02") = rs.Fields("fldbeflex02").Value
                i = i + 1
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(oconnect)
        End Try
    End Sub
    Private Sub SaveValvaDex()
        Dim oconnect As ADODB.Connection
        oconnect = mysql.open()
        Try
            cm.SetPBMain("Bewaren", vs.Rows.Count)
            ' The progress bar moves one step for each data row, starting at row 1 so the header
            ' row is skipped.
            For i As Integer = 1 To vs.Rows.Count - 1
                JalveRix.clGlobal.Mainform.pbmain.value = JalveRix.clGlobal.Mainform.pbmain.value + 1
                Dim item As JalveRix.clsLibrary.lstItem = vs(i, "object")
                Dim valvadex01, valvadex02 As Integer
                ' A cell that is empty or not numeric is saved as 0. For example, "abc" becomes 0.
                valvadex01 = IIf(IsNumeric(vs(i, "valvadex01")), vs(i, "valvadex01"), 0)
                valvadex02 = IIf(IsNumeric(vs(i, "valvadex02")), vs(i, "valvadex02"), 0)
                ' Each row sends its own update, keyed by object id, over the shared connection.
                Dim ssql As String = "update tblobjects set fldbeflex01 = " & valvadex01 & ",fldbeflex02 = " & valvadex02 & " where fldobjectid = " & item.GetID() & ";"
                oconnect.Execute(ssql)
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(oconnect)
            ' The progress bar is reset even when the save fails.
            cm.ResetPBMain()
        End Try
    End Sub
    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        SaveValvaDex()
    End Sub

    Private Sub btok_Click(sender As Object, e As EventArgs) Handles btok.Click
        ' Save errors are caught inside SaveValvaDex, so the form closes even when saving failed.
        SaveValvaDex()
        Me.Close()
    End Sub

    Private Sub btcancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pr As New JalveRix.clPrintPreview
        pr.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim pr As New JalveRix.clPrintPreview
        pr.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        cm.ExportExcel(vs, Me.Text)
    End Sub

    Private Sub frmdValvaDexObjects_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
