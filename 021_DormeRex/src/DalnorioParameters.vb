Imports JalveRix

''' <summary>
''' Form that fills the grid from the parameters table on load and, on OK, writes every grid row
''' back in one statement.
''' </summary>
Public Class DalnorioParameters
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Reset at the start of each save and set only in its Catch, so btOK_Click can tell whether
    ''' the last save threw.
    ''' </summary>
    Dim saveFailed As Boolean

    Private Sub DalnorioParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetParameters()
    End Sub

    Private Sub GetParameters()
        Try
            ' Redraw stays off while rows are added; the outer Finally turns it back on even when
            ' opening or reading fails.
            vsparameters.Redraw = False
            ' Keeps only row 0, so a reload never appends to old rows and data rows always start
            ' at index 1.
            vsparameters.Rows.Count = 1

            Dim db = mysql.open(clGlobal.ST3(159),
                                clGlobal.ST3(160),
                                clGlobal.ST3(161),
                                clGlobal.ST3(162), True)

            Dim rs = New ADODB.Recordset
            Try
                rs.Open("select pm_id,pm_key,pm_type,pm_value1,pm_value2 from parameters order by pm_id;", db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                While Not rs.EOF
                    vsparameters.Rows.Count += 1
                    ' Index of the row just added: for the first record Count goes from 1 to 2, so
                    ' r is 1.
                    Dim r = vsparameters.Rows.Count - 1
                    vsparameters(r, "id") = rs.Fields("pm_id").Value
                    vsparameters(r, "key") = rs.Fields("pm_key").Value
                    vsparameters(r, "type") = rs.Fields("pm_type").Value
                    vsparameters(r, "value1") = rs.Fields("pm_value1").Value
                    vsparameters(r, "value2") = rs.Fields("pm_value2").Value
                    rs.MoveNext()
                End While
            Finally
                ' Close only if the recordset is open, since Open may have thrown before opening
                ' it.
                If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
                mysql.Close(db)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FOUT", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vsparameters.Redraw = True
        End Try
    End Sub


    Private Sub SavePAramters()
        saveFailed = False
        Try
            ' With only row 0 there is nothing to write; saveFailed stays False, so OK still
            ' closes the form.
            If vsparameters.Rows.Count <= 1 Then Exit Sub
            Dim query As String = "replace into parameters (pm_id,pm_key,pm_type,pm_value1,pm_value2)values"
            Dim values As New List(Of String)
            Dim i As Integer = 0
            For i = 1 To vsparameters.Rows.Count - 1
                ' For two data rows the text ends in "values(?,?,?,?,?),(?,?,?,?,?);" with ten
                ' values, in the same row order as the placeholders.
                If i > 1 Then query += ","
                query += "(?,?,?,?,?)"
                ' Concatenating with "" turns an empty cell into a string, so value.Length below
                ' cannot fail.
                values.Add("" & vsparameters(i, "id"))
                values.Add("" & vsparameters(i, "key"))
                values.Add("" & vsparameters(i, "type"))
                values.Add("" & vsparameters(i, "value1"))
                values.Add("" & vsparameters(i, "value2"))
            Next

            query += ";"
            Dim db = mysql.open(clGlobal.ST3(159),
                                clGlobal.ST3(160),
                                clGlobal.ST3(161),
                                clGlobal.ST3(162), True)
            Try
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = db
                cmd.CommandText = query
                For Each value As String In values
                    ' Parameters bind to the ? marks by position; an empty value still gets size
                    ' 1.
                    cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, value.Length), value))
                Next
                ' REPLACE only inserts or overwrites, so table rows missing from the grid are left
                ' untouched.
                cmd.Execute()
            Finally
                mysql.Close(db)
            End Try
        Catch ex As Exception
            saveFailed = True
            MessageBox.Show(ex.Message, "FOUT", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOk.Click
        ' SavePAramters catches its own errors and sets saveFailed, so the form stays open after a failed save.
        SavePAramters()
        If saveFailed Then Exit Sub
        Me.Close()
    End Sub
End Class
