' A dialog for adding one time registration. On load it fills the name combo from tbltimeusers,
' sorted by name, and selects the first name if any were read. OK inserts a single row into
' tbltimeregistrations through a parameterised command, then closes the dialog with an OK result.
' Each handler opens its own connection and closes it in Finally, so no connection is held between
' events.
Imports JalveRix

Public Class frmAddTimeRegistration
    Dim mysql As New clMySQL()
    Dim sql As String = ""

    Private Sub frmAddTimeRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cn As ADODB.Connection = Nothing
        Dim rs As New ADODB.Recordset
        Try
            cn = mysql.open("", "", "", "", True)
            sql = "select * from tbltimeusers order by fldname;"
            ' A forward-only cursor is enough because the rows are read once, in order, into the
            ' combo.
            rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            While Not rs.EOF
                cbNames.Items.Add(rs.Fields("fldname").Value)

                rs.MoveNext()
            End While
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0L, False, False)

        Finally
            ' Cleanup runs even if the query failed, and the first name is selected only when at
            ' least one row was loaded.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
            If cbNames.Items.Count > 0 Then cbNames.SelectedIndex = 0
        End Try


    End Sub

    Private Sub dt1_ValueChanged(sender As Object, e As EventArgs) Handles dt1.ValueChanged
        ' Moving the start past the end drags the end along: a start of 10:00 against an end of
        ' 09:00 sets the end to 10:00. Only changes to the start picker are checked here.
        If dt1.Value > dt2.Value Then dt2.Value = dt1.Value
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Dim t1 As Date = dt1.Value
        Dim t2 As DateTime = dt2.Value
        ' Only equal times are rejected, and the dialog stays open without a message.
        If t1 = t2 Then Exit Sub ' Items cannot be saved with an zero length time
        Dim description As String = TextBox1.Text
        Dim name As String = cbNames.Text
        Dim sql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Try
            ' The four ? placeholders bind by position, in the order the parameters are appended
            ' below. fldid, fldchanged and flddeleted are fixed literals.
            sql = "insert into tbltimeregistrations (fldid,fldname,fldin,fldout,fldchanged,flddescription,flddeleted)" & _
                "values(0,?,?,?,1,?,0);"
            cn = mysql.open("", "", "", "", True)
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = sql
            ' The size is at least 1, so an empty name still declares a valid length of 1.
            cmd.Parameters.Append(cmd.CreateParameter("fldname", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, name.Length), name))
            ' The format always yields exactly 19 characters, which matches the declared size.
            cmd.Parameters.Append(cmd.CreateParameter("fldin", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 19, Format(t1, "yyyy-MM-dd HH:mm:ss")))
            cmd.Parameters.Append(cmd.CreateParameter("fldout", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 19, Format(t2, "yyyy-MM-dd HH:mm:ss")))
            cmd.Parameters.Append(cmd.CreateParameter("flddescription", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, description.Length), description))
            cmd.Execute()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0L, False, False)
            ' On failure the dialog stays open and DialogResult is never set to OK.
            Exit Sub
        Finally
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub cbNames_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbNames.DropDown
        Dim common As New clCommon()
        common.GetCombo(sender, 0, 0)
    End Sub


End Class
