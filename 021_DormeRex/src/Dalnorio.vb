' Copies customer records from the ADODB database reached through clMySQL into the tblclients
' table of an Access database opened with the Jet OLE DB provider, and soft-deletes them there.
' CopyAllClients reads the ids of customers not marked deleted and calls CopyClient once per id on
' one shared ADODB connection, advancing the main form's progress bar as it goes. CopyClient
' builds one insert from the customer and its first contact, then replaces any existing row in a
' delete-then-insert transaction. Each method reports its errors through mysql.Errorhandler
' instead of rethrowing them.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports JalveRix


Public Class Dalnorio
    ''' <summary>
    ''' Opens and closes the ADODB connection and reports every caught exception for all methods
    ''' here.
    ''' </summary>
    Dim mysql As New clMySQL

    ''' <summary>
    ''' provider and dbsource are joined into the OLE DB connection string in CopyClient and
    ''' DeleteClient; the path from ST3(137) is read when the instance is created.
    ''' </summary>
    Dim provider As String = "PROVIDER=Microsoft.Jet.OLEDB.4.0;"
    Dim dbsource As String = "Data Source = " & ST3(137)

    ''' <summary>
    ''' Shows the status dialog modally, so the call returns only after it closes; lreservation is 0
    ''' when no reservation is passed.
    ''' </summary>
    Public Sub AccsysStatus(ByVal lCustomer As Long, Optional lreservation As Long = 0)
        Try
            Dim dashboard As New AccsysStatus
            dashboard.Loadform(lCustomer, lreservation)
            dashboard.ShowDialog()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' CopyClient catches its own errors, so one failing customer is skipped and the loop goes on,
    ''' while an error here ends the whole run.
    ''' </summary>
    Public Sub CopyAllClients()
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)

        Dim common As New clCommon

        Dim strsql As String
        Dim rs As ADODB.Recordset

        Try
            strsql = " select fldcustomerid from tblcustomerids where flddeleted = 0;"
            rs = New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' The bar maximum is the record count plus one; the value starts at 0 and rises by one
            ' per copied customer.
            common.SetPBMain("Kopieren klanten naar toegangscontrole", rs.RecordCount + 1)
            clGlobal.Mainform.pbmain.value = 0

            Do While Not rs.EOF
                CopyClient(dbconn, rs.Fields("fldcustomerid").Value)
                clGlobal.Mainform.pbmain.value += 1
                ' Lets the form repaint the progress bar and stay responsive during the long loop.
                Application.DoEvents()
                rs.MoveNext()
            Loop

            common.ResetPBMain()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        Finally
            ' Also runs after the Exit Sub in the Catch block, so the connection is closed on both
            ' paths.
            mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' dbconn must already be open, and the caller keeps ownership of it. Errors go to the handler
    ''' with False as its third argument, unlike the other methods here.
    ''' </summary>
    Public Sub CopyClient(ByVal dbconn As ADODB.Connection, ByVal lCustomerid As Long)
        Dim strsql As String
        Dim rs As ADODB.Recordset

        Try
            ' The left join keeps a customer that has no contact with fldindex 0; the phone, fax,
            ' mobile and email fields then arrive as DBNull.
            strsql = "select fldname,fldfirstname1,fldadress,fldzipcode,fldcity,(select fldshortname from tblcountry where tblcustomerids.fldcountry = tblcountry.fldcountry) as fldshortname, fldphone1, fldfax1, fldmobile1, fldemail1 from tblcustomerids left join tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where tblcustomerids.fldcustomerid = " & lCustomerid & ";"
            rs = New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If Not rs.EOF Then
                Dim lvalues As String
                lvalues = "insert into tblclients (fldclient,fldname,fldprename,fldadress,fldzip,fldcity,fldcountry,fldtel,fldfax,fldmobile,fldemail,fldextra,fldimportclient,flddeleted)values("
                lvalues = lvalues & Trim(Str(lCustomerid))
                ' Appending "" turns DBNull into an empty string. Quotes become spaces so a value
                ' cannot end the SQL string literal. For example, a 60-character name keeps its
                ' first 50 characters, and an empty name becomes "?".
                Dim lname As String = rs.Fields("fldname").Value & ""
                lname = lname.Replace("'", " ")
                If lname.Length > 50 Then
                    lname = lname.Substring(0, 50)
                End If

                If lname.Length = 0 Then
                    lname = "?"
                End If

                lvalues = lvalues & ",'" & lname & "'"

                Dim lfirstname As String = rs.Fields("fldfirstname1").Value & ""
                lfirstname = lfirstname.Replace("'", " ")
                If lfirstname.Length > 50 Then
                    lfirstname = lfirstname.Substring(0, 50)
                End If

                lvalues = lvalues & ",'" & lfirstname & "'"

                Dim ladress As String = rs.Fields("fldadress").Value & ""
                ladress = ladress.Replace("'", " ")

                If ladress.Length > 50 Then
                    ladress = ladress.Substring(0, 50)
                End If

                lvalues = lvalues & ",'" & ladress & "'"

                ' Zip code and country get only the quote replacement and are not shortened.
                Dim lzip As String = rs.Fields("fldzipcode").Value & ""
                lzip = lzip.Replace("'", " ")
                lvalues = lvalues & ",'" & lzip & "'"

                Dim lcity As String = rs.Fields("fldcity").Value & ""
                lcity = lcity.Replace("'", " ")

                ' City, phone, fax and mobile are cut to 25 characters; address, first name and
                ' email are cut to 50.
                If lcity.Length > 25 Then
                    lcity = lcity.Substring(0, 25)
                End If

                lvalues = lvalues & ",'" & lcity & "'"

                Dim lcountry As String = rs.Fields("fldshortname").Value & ""
                lcountry = lcountry.Replace("'", " ")
                lvalues = lvalues & ",'" & lcountry & "'"

                Dim ltel As String = rs.Fields("fldphone1").Value & ""
                ltel = ltel.Replace("'", " ")
                If ltel.Length > 25 Then
                    ltel = ltel.Substring(0, 25)
                End If

                lvalues = lvalues & ",'" & ltel & "'"

                Dim lfax As String = rs.Fields("fldfax1").Value & ""
                lfax = lfax.Replace("'", " ")
                If lfax.Length > 25 Then
                    lfax = lfax.Substring(0, 25)
                End If

                lvalues = lvalues & ",'" & lfax & "'"

                Dim lmobile As String = rs.Fields("fldmobile1").Value & ""
                lmobile = lmobile.Replace("'", " ")
                If lmobile.Length > 25 Then
                    lmobile = lmobile.Substring(0, 25)
                End If

                lvalues = lvalues & ",'" & lmobile & "'"

                Dim lemail As String = rs.Fields("fldemail1").Value & ""
                lemail = lemail.Replace("'", " ")
                If lemail.Length > 50 Then
                    lemail = lemail.Substring(0, 50)
                End If

                lvalues = lvalues & ",'" & lemail & "'"
                ' The row always gets a fixed note, fldimportclient 1 and flddeleted 0. Copying a
                ' client that DeleteClient marked deleted therefore makes it active again.
                lvalues = lvalues & ",'" & "Geïmporteerd vanuit velsarix.net" & "'"
                lvalues = lvalues & "," & 1
                lvalues = lvalues & "," & 0 & ");"

                Using Conn2 As New OleDbConnection
                Conn2.ConnectionString = provider & dbsource
                Conn2.Open()
                Dim Cmd As OleDbCommand
                Dim Rows As Integer = 0
                Dim Tx As OleDbTransaction = Conn2.BeginTransaction()

                ' The existing row is deleted and then inserted again, so the copy replaces it
                ' rather than adding a duplicate. The two statements run in one transaction.
                Cmd = New OleDbCommand("delete * from tblclients where fldclient = " & lCustomerid & ";", Conn2, Tx)
                Rows = Cmd.ExecuteNonQuery

                Cmd = New OleDbCommand(lvalues, Conn2, Tx)
                Rows = Cmd.ExecuteNonQuery
                ' If either statement throws, Commit is skipped and control goes to the Catch
                ' block, while the Using block disposes the connection.
                Tx.Commit()
                Conn2.Close()
                End Using

            End If
            rs.Close()
            rs = Nothing
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Performs a soft delete that keeps the row, so a later CopyClient replaces it. An id with no
    ''' row updates nothing and raises no error.
    ''' </summary>
    Public Sub DeleteClient(ByVal lcustomerid As Long)
        Try
            Dim strsql = "update tblclients set flddeleted = 1 where fldclient = " & lcustomerid & ";"

            Using Conn2 As New OleDbConnection
            Conn2.ConnectionString = provider & dbsource
            Conn2.Open()
            Dim Cmd As OleDbCommand
            Dim Rows As Integer

            Cmd = New OleDbCommand(strsql, Conn2)
            Rows = Cmd.ExecuteNonQuery
            Conn2.Close()
            End Using
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        End Try

    End Sub


End Class
