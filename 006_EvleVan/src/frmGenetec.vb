' Loads and saves a settings form's values in the tblregister table through the clMySQL helper.
' Load reads the 'genetec' section into text boxes and the debug combo box, then reads the
' 'genetec_group' rows into the grid vs, one grid row per stored key. save writes every scalar
' back as an upsert and, only when the groups were fully loaded, replaces all group rows. The
' groupsLoaded and saveFailed flags carry state from Load to save and from save to the OK button.
Imports JalveRix

Public Class frmGenetec

    ''' <summary>
    ''' Each handler opens its own connection with this helper and closes it in Finally.
    ''' </summary>
    Private mysql As New clMySQL
    Private groupsLoaded As Boolean = False
    Private saveFailed As Boolean = False

    Private Sub frmGenetec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim connection As ADODB.Connection = Nothing
       Try
            ' Gives the combo box a selection when no debug row is stored; a stored value
            ' overrides it below.
            cbDebugMode.SelectedIndex = 0



            connection = mysql.open("", "", "", "", True)

            ' Unknown keys are ignored; if a key appears twice, the later row wins.
            Dim sql As String = "select fldkey,fldvalue from tblregister where fldterminal = 0 and fldsection = 'genetec';"
            Dim itel As Integer = 0
            Dim key As Object
            Dim recordset As New ADODB.Recordset
            recordset.Open(sql, connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            While Not recordset.EOF
                key = recordset.Fields("fldkey").Value

                If key = "url" Then
                    txturl.Text = recordset.Fields("fldvalue").Value
                ElseIf key = "uid" Then
                    txtuid.Text = recordset.Fields("fldvalue").Value

                ElseIf key = "pwd" Then
                    txtpwd.Text = recordset.Fields("fldvalue").Value

                ElseIf key = "key" Then
                    txtkey.Text = recordset.Fields("fldvalue").Value

                ElseIf key = "arr" Then
                    txtarrivaltime.Text = recordset.Fields("fldvalue").Value

                ElseIf key = "dep" Then
                    txtdeparturetime.Text = recordset.Fields("fldvalue").Value

                ElseIf key = "debug" Then
                    ' The stored value is the index written by save; an index outside the list
                    ' throws, which skips the group load.
                    cbDebugMode.SelectedIndex = recordset.Fields("fldvalue").Value

                End If

                recordset.MoveNext()
            End While
            recordset.Close()

            sql = "select fldkey,fldvalue from tblregister where fldterminal = 0 and fldsection = 'genetec_group' order by fldkey;"
            recordset = New ADODB.Recordset
            recordset.Open(sql, connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            While Not recordset.EOF
                Dim value As String = recordset.Fields("fldvalue").Value
                ' Fewer than three parts throws, so that row and every later one are not loaded.
                Dim values As String() = value.Split(";")
                ' fldkey holds the grid row number, the same row index that save writes as the
                ' key.
                Dim row As Integer = recordset.Fields("fldkey").Value
                vs.Item(row, "fldid") = values(0)
                ' Example: "5;North;Gate;g1;1" splits into five parts, giving id 5, description
                ' "North;Gate" (parts 1 to 2), guid "g1" and default True, so descriptions
                ' containing semicolons round-trip.
                vs.Item(row, "flddescription") = String.Join(";", values, 1, values.Length - 3)
                vs.Item(row, "flddefault") = IIf(values(values.Length - 1) = 1, True, False)
                vs.Item(row, "fldguid") = values(values.Length - 2)
                recordset.MoveNext()
            End While
            recordset.Close()
            ' Reached only when both loops finish; any exception above leaves it False.
            groupsLoaded = True
        Catch ex As Exception
            MessageBox.Show("error", "waarschuwing")
        Finally
            If connection IsNot Nothing Then mysql.Close(connection)
        End Try


    End Sub
    Private Sub save()
        Dim connection As ADODB.Connection = Nothing
        ' Cleared so an earlier failure does not stop a later successful save from closing the
        ' form.
        saveFailed = False
        Try
            connection = mysql.open("", "", "", "", True)
            ' Backslashes are doubled before quotes are escaped, so O'Brien becomes O\'Brien.
            ' Reversing the order would double the backslash added for the quote. An existing row
            ' is updated in place by ON DUPLICATE KEY.
            Dim sql As String = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','url','" & txturl.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','uid','" & txtuid.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','pwd','" & txtpwd.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','key','" & txtkey.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','arr','" & txtarrivaltime.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','dep','" & txtdeparturetime.Text.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            ' Stored as the plain index number, which Load assigns straight back to SelectedIndex.
            sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec','debug','" & cbDebugMode.SelectedIndex & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            connection.Execute(sql)
            ' All group rows are removed first, so rows emptied in the grid do not stay stored
            ' under their old row number; after a failed load they are left as stored.
            If groupsLoaded Then
            sql = "delete from tblregister where fldterminal = 0 and fldsection = 'genetec_group';"
            connection.Execute(sql)
            ' Row 0 is skipped; the loop uses the same row numbers that Load uses as keys.
            For row As Integer = 1 To vs.Rows.Count - 1
                Dim id As Integer = vs.Item(row, "fldid")
                ' Rows whose id is not positive are not stored, so they disappear after the delete
                ' above.
                If id > 0 Then
                    Dim desc As String = vs.Item(row, "flddescription")
                    Dim def As Integer = IIf(vs.Item(row, "flddefault") = True, 1, 0)
                    Dim guid As String = vs.Item(row, "fldguid")
                    ' The fields are ordered id;desc;guid;def so that Load can take the first and
                    ' last two parts and keep the rest as the description.
                    Dim value As String = id & ";" & desc & ";" & guid & ";" & def
                    sql = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec_group','" & row & "','" & value.Replace("\", "\\").Replace("'", "\'") & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
                    connection.Execute(sql)
                End If
            Next
            End If
        Catch ex As Exception
            ' Statements run before the failure are not undone here; the flag only keeps btOK from
            ' closing the form.
            saveFailed = True
            MessageBox.Show("error: " & ex.Message, "Waarschuwing")
        Finally
            If connection IsNot Nothing Then mysql.Close(connection)
        End Try


    End Sub


    Private Sub mnbtSave_Click(sender As Object, e As EventArgs) Handles mnbtSave.Click
        ' Unlike OK, the form stays open whether or not the save succeeded.
        save()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' The form stays open when the save failed, so the edits are not lost.
        save()
        If Not saveFailed Then Me.Close()
    End Sub

    Private Sub btcancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        ' Closes without saving, discarding any edits.
        Me.Close()
    End Sub
End Class
