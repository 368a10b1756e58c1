' Edits two camera connection settings, arrival and departure hour offsets, an external-controller
' flag and a list of always-allowed licence plates, and shows the plates allowed right now. On
' load the ST1, ST2 and ST3 values are copied into the controls and both plate lists are filled
' from the database. Edits stay in the controls until save writes the settings to tblsettings1–3,
' rewrites tblglobalplates and reloads both lists on the same connection. Each database operation
' opens its own connection through the shared clMySQL instance, closes it in a Finally block and
' passes errors to its Errorhandler.
Imports JalveRix.clGlobal
Imports JalveRix

Imports ADODB
Public Class frmCarPlateRecognition

    ''' <summary>
    ''' One helper instance is used to open and close every connection and to report errors.
    ''' </summary>
    Dim mysql As New clMySQL

    Private Sub frmCarPlateRecognition_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Each camera setting is one string of five semicolon-separated fields, in the order
        ' description, address, port, username, password, for example "A;B;C;D;E".
        Dim arrcamera1() As String = Split(ST3(249), ";")
        Dim arrcamera2() As String = Split(ST3(250), ";")

        ' Split of an empty setting gives a single element, so an unset camera leaves its grid row
        ' untouched.
        If arrcamera1.Length > 1 Then
            vsCamera(1, "description") = arrcamera1(0)
            vsCamera(1, "adress") = arrcamera1(1)
            vsCamera(1, "port") = arrcamera1(2)
            vsCamera(1, "username") = arrcamera1(3)
            vsCamera(1, "password") = arrcamera1(4)
        End If
        If arrcamera2.Length > 1 Then
            vsCamera(2, "description") = arrcamera2(0)
            vsCamera(2, "adress") = arrcamera2(1)
            vsCamera(2, "port") = arrcamera2(2)
            vsCamera(2, "username") = arrcamera2(3)
            vsCamera(2, "password") = arrcamera2(4)
        End If
        npArrival.Value = ST2(293)
        npdeparture.Value = ST2(294)


        chkExxternalcontroller.Checked = ST1(335)

        ' Both lists are filled on one connection. A failure in the first load skips the second,
        ' and Finally still closes the connection.
        Dim dbconn As Connection = mysql.open("", "", "", "", True)

        Try

            LoadAlwaysallowed(dbconn)

            loadCurrentAllowed(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)

        Finally
            mysql.Close(dbconn)

        End Try

    End Sub
    ''' <summary>
    ''' Clears lstAlways first so repeated calls don't duplicate entries, then pairs each plate with
    ''' its database id so save can write the same id back.
    ''' </summary>
    Private Sub LoadAlwaysallowed(dbconn)

        Dim strSQL As String

        lstAlways.Items.Clear()


        strSQL = "select fldid, fldplate from tblglobalplates order by fldplate;"

        Dim eReader As New ADODB.Recordset
        ' Cursor 0 and lock 1 give a forward-only, read-only recordset, read once from start to
        ' end.
        eReader.Open(strSQL, dbconn, 0, 1, -1)

        While eReader.EOF = False
            lstAlways.Items.Add(New clsLibrary.lstItem(eReader.Fields("fldid").Value, eReader.Fields("fldplate").Value, "", 0L))
            eReader.MoveNext()
        End While
        eReader.Close()
    End Sub
    ''' <summary>
    ''' Fills lstallowed with every plate allowed now: plates of customers inside a shifted
    ''' reservation window, plus all global plates.
    ''' </summary>
    Private Sub loadCurrentAllowed(dbconn)

        Dim strSQL As String

        lstallowed.Items.Clear()


        ' A reservation counts when now is after begin plus ST2(293) hours and before end plus
        ' ST2(294) hours. For example, with a begin of 10:00 and ST2(293) = -2, it qualifies from
        ' 08:00. UNION drops duplicate plates, and empty car ids are skipped.
        strSQL = "select fldcarid1 as plate " & _
                          "from tblcustomerids " & _
                          "where fldcustomerid in (select fldcustomer from tblreservation" & _
                                                  "                                                                                          where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" & _
                                                  "                                                                                         and now() < date_add(fldenddate,interval " & ST2(294) & " hour))" & _
                          "                                               and fldcarid1 <> ''  " & _
                          "UNION " & _
                          "select fldcarid2 as plate " & _
                          "from tblcustomerids " & _
                          "where fldcustomerid in (select fldcustomer from tblreservation" & _
                                                  "                                                                                          where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" & _
                                                  "                                                                                          and now() < date_add(fldenddate,interval " & ST2(294) & " hour)) " & _
                          " and fldcarid2 <> '' " & _
                          " UNION " & _
                          "  select fldcarid3 as plate " & _
                          "from tblcustomerids " & _
                          "where fldcustomerid in (select fldcustomer from tblreservation" & _
                                                  "                                                                                           where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" & _
                                                  "                                                                                           and now() < date_add(fldenddate,interval " & ST2(294) & " hour)) " & _
                          " and fldcarid3 <> '' " & _
                          " UNION " & _
                          "select fldplate as plate from tblglobalplates" & _
                          " group by plate order by plate;"

        Dim eReader As New ADODB.Recordset
        eReader.Open(strSQL, dbconn, 0, 1, -1)

        While eReader.EOF = False
            ' These are plain strings with no id, because this list is only displayed.
            lstallowed.Items.Add(eReader.Fields("plate").Value)
            eReader.MoveNext()
        End While
        eReader.Close()
    End Sub

    ''' <summary>
    ''' The ? markers are filled by position, so values must be passed in the same order as the
    ''' markers appear in sqlcommand.
    ''' </summary>
    Private Sub ExecuteWithParameters(dbconn As Connection, sqlcommand As String, ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbconn
        cmd.CommandText = sqlcommand
        For Each value As String In values
            ' A Nothing value becomes an empty string, and the declared size is kept at 1 or more
            ' so an empty value still gets a varchar parameter.
            Dim text As String = If(value, "")
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
        Next
        cmd.Execute()
    End Sub

    Private Sub save()
        ' Fields are joined in the same order the load splits them.
        ST3(249) = vsCamera(1, "description") & ";" & vsCamera(1, "adress") & ";" & vsCamera(1, "port") & ";" & vsCamera(1, "username") & ";" & vsCamera(1, "password")
        ST3(250) = vsCamera(2, "description") & ";" & vsCamera(2, "adress") & ";" & vsCamera(2, "port") & ";" & vsCamera(2, "username") & ";" & vsCamera(2, "password")

        Dim dbconn As Connection = mysql.open("", "", "", "", True)

        Try

            Dim sqlcommand As String
            ' REPLACE overwrites any row with the same key, here for terminal 0.
            sqlcommand = "replace into tblsettings3 (fldid,fldterminal,fldvalue) " & _
                         "values (" & 249 & ",0,?)," & _
                                "(" & 250 & ",0,?)"
            ExecuteWithParameters(dbconn, sqlcommand, ST3(249), ST3(250))

            ' ST2 is updated before the reload at the end, so loadCurrentAllowed uses the new
            ' offsets.
            ST2(293) = npArrival.Value
            ST2(294) = npdeparture.Value
            sqlcommand = "replace into tblsettings2 (fldid,fldterminal,fldvalue)" & _
                          "values(" & 293 & ",0," & ST2(293) & ")," & _
                                "(" & 294 & ",0," & ST2(294) & ")"
            dbconn.Execute(sqlcommand)


            ST1(335) = chkExxternalcontroller.Checked
            sqlcommand = "replace into tblsettings1 (fldid,fldterminal,fldvalue)" & _
                         "values(" & 335 & ",0," & ST1(335) & ")"
            dbconn.Execute(sqlcommand)

            sqlcommand = ""
            Dim plates As New List(Of String)

            ' Builds one tuple per list item. For example, items with ids 12 and 0 give
            ' "(12,?,''),(0,?,'')", with the two plates in the plates list in that order.
            For i As Integer = 0 To lstAlways.Items.Count - 1
                Dim licenseplate As clsLibrary.lstItem = lstAlways.Items(i)
                If sqlcommand.Length > 0 Then
                    sqlcommand = sqlcommand & ","
                End If
                sqlcommand = sqlcommand & "(" & licenseplate.GetID & ",?,'')"
                plates.Add(licenseplate.GetDescription)

            Next

            ' With an empty list every stored plate is deleted.
            ' The table is rewritten from the list: existing rows keep their id, plates added
            ' on this form carry id 0.
            dbconn.BeginTrans()
            ' The delete and the insert run as one unit. On failure the transaction is rolled back
            ' and the error rethrown to the outer Catch, so the table keeps its previous plates.
            Try
                dbconn.Execute("delete  from tblglobalplates;")
                If sqlcommand.Length > 0 Then
                    sqlcommand = "insert into tblglobalplates (fldid,fldplate,flddescription) values " & sqlcommand & ";"
                    ExecuteWithParameters(dbconn, sqlcommand, plates.ToArray())
                End If
                dbconn.CommitTrans()
            Catch
                dbconn.RollbackTrans()
                Throw
            End Try

            ' Both lists are reloaded so they show what the table now holds, including new plates
            ' in the currently-allowed list.
            LoadAlwaysallowed(dbconn)
            loadCurrentAllowed(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)

        Finally
            mysql.Close(dbconn)

        End Try

    End Sub

    ''' <summary>
    ''' This only changes the list; the table changes on save.
    ''' </summary>
    Private Sub btDeletedefaultproduct_Click(sender As System.Object, e As System.EventArgs) Handles btDeletedefaultproduct.Click
        If lstAlways.SelectedIndex > -1 Then
            lstAlways.Items.RemoveAt(lstAlways.SelectedIndex)
        End If
    End Sub

    Private Sub btAddDefaultProduct_Click(sender As System.Object, e As System.EventArgs) Handles btAddDefaultProduct.Click

        ' InputBox returns an empty string on cancel or on a blank entry, so nothing is added.
        Dim newproduct As String = InputBox("Nummerplaat :", "Nummerplaat toevoegen aan de lijst")

        If newproduct.Length > 0 Then
            ' Id 0 marks a plate that has not been stored yet.
            lstAlways.Items.Add(New clsLibrary.lstItem(0, newproduct, "", 0L))
        End If

    End Sub

    Private Sub mnbtSave_Click(sender As System.Object, e As System.EventArgs) Handles mnbtSave.Click
        save()

    End Sub

    ''' <summary>
    ''' save reports its own errors and does not rethrow them, so the form closes even when saving
    ''' failed.
    ''' </summary>
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btOK.Click
        save()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving, which discards edits to the cameras, the offsets, the flag and the
    ''' plate list.
    ''' </summary>
    Private Sub btcancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
End Class
