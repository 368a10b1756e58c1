' Counts the reservations made by customers of each ticked country in each year, and shows the
' counts in a grid with one row per country and one column per year. The country list is filled on
' load from the global Country collection. Any change of selection in the list calls View, which
' rebuilds the whole grid. View reads the distinct years first, then runs one parameterised count
' per country and year. The form's toolbar is merged into the main window's and unmerged on
' closing.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Public Class frmGeoGraphCountry
    Private mysql As New clMySQL
    Private cm As New clCommon
    Private Sub Loadcountry()
        For Each thiscountry As lstCountry In Country
            lstC.Items.Add(thiscountry)
        Next
    End Sub
    ''' <summary>
    ''' The whole grid is requeried on every change, which costs one query per checked country per
    ''' year.
    ''' </summary>
    Private Sub lstC_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstC.SelectedValueChanged
        Call View()
    End Sub

    Private Sub View()
        Dim mycn As ADODB.Connection = Nothing
        Dim myrs As ADODB.Recordset = Nothing
        Dim myrs2 As ADODB.Recordset = Nothing
        Try
            Cursor = Cursors.WaitCursor
            vs.Redraw = False

            ' Row 0 is the header, so 3 checked countries give 4 rows, with their ISO codes in
            ' column 0.
            vs.Rows.Count = 1 + lstC.CheckedItems.Count

            Dim row As Integer = 1

            For Each thiscountry As lstCountry In lstC.CheckedItems
                vs(row, 0) = thiscountry.GetISO
                row = row + 1
            Next

            mycn = mysql.open("", "", "", "", True)
            myrs = New ADODB.Recordset
            myrs.Open(" SELECT fldyear from tblreservation  group by fldyear order by fldyear;", mycn)
            ' Column 0 keeps the country codes, and each later column holds one year in the
            ' ascending order of the query.
            vs.Cols.Count = 1 + myrs.RecordCount
            Dim col As Integer = 1
            While myrs.EOF = False
                vs(0, col) = myrs.Fields("fldyear").Value
                row = 1
                For Each thiscountry As lstCountry In lstC.CheckedItems
                    ' Customers are matched by the country's ID, not the ISO code shown. Row
                    ' restarts at 1 and walks the checked items in the same order used to fill
                    ' column 0, so each count lines up with its country.
                    Dim sql As String = " select count(fldreservationid) from tblreservation where fldreservationid <> 0 and fldcustomer in (select fldcustomerid from tblcustomerids where fldcountry = ?) and fldyear = ?;"
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = mycn
                    cmd.CommandText = sql
                    cmd.Parameters.Append(cmd.CreateParameter("country", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CStr(thiscountry.GetID)))
                    cmd.Parameters.Append(cmd.CreateParameter("year", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CStr(myrs.Fields("fldyear").Value)))
                    myrs2 = cmd.Execute()
                    If IsDBNull(myrs2.Fields(0).Value) = False Then
                        vs(row, col) = myrs2.Fields(0).Value
                    Else
                        vs(row, col) = myrs2.Fields(0).Value
                    End If
                    ' Closed on every pass because each Execute yields a new recordset.
                    myrs2.Close()
                    row = row + 1
                Next
                col = col + 1
                myrs.MoveNext()
            End While
            myrs.Close()
            mysql.Close(mycn)
            ' Cleared so the Finally block does not close the connection a second time.
            mycn = Nothing
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            ' Runs on success and on error alike, so redraw and the normal cursor are restored
            ' either way.
            vs.AutoSizeCols()
            vs.Redraw = True
            Me.Cursor = Cursors.Default
            If myrs2 IsNot Nothing AndAlso myrs2.State = ADODB.ObjectStateEnum.adStateOpen Then myrs2.Close()
            If myrs IsNot Nothing AndAlso myrs.State = ADODB.ObjectStateEnum.adStateOpen Then myrs.Close()
            If mycn IsNot Nothing Then mysql.Close(mycn)
        End Try
    End Sub

    Private Sub frmGeoGraphCountry_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmGeoGraphCountry_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmGeoGraphCountry_Load(sender As Object, e As EventArgs) Handles Me.Load
        'run mode
        If VIRTUAL = True Then
            Me.btpreview.Visible = False
        End If
        Call Loadcountry()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim cPP As New clPrintPreview
        ' Differs from the preview handler only in passing False where that one passes True.
        Call cPP.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btpreview_Click(sender As Object, e As EventArgs) Handles btpreview.Click
        Dim cPP As New clPrintPreview
        Call cPP.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
