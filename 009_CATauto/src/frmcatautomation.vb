' Runs an unattended pass at form load that pushes the dates of reservations starting today onto
' key cards on the CAT server and mails each guest a language-specific document. Load reads the
' connection settings and fills the global settings arrays from three tables. It then queries the
' keys of today's reservations and, for each key, exchanges XML messages through the shared
' clGlobal.CATCONNECTION form: a Select reads the card, and an UPDATE follows when the card's
' dates differ. Warnings and errors go to database tables and progress goes to txtreport, which is
' saved as a log file before the process ends.
Imports JalveRix
Imports ValdeNia
Imports DormeRex
Imports ADODB
Public Class frmcatautomation
    Dim cm As New clCommon
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Addresses already handled in this run. An address is added before its mail is sent, so a
    ''' guest with several keys, or whose mail failed, gets at most one attempt per run.
    ''' </summary>
    Dim lstemail As New List(Of String)
    Private Sub frmcatautomation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        clGlobal.GlobalDir = IO.Path.Combine(clGlobal.PRESYSFOLDER, "zenvanex", "bookdirect.example", "zenvanex")
        clGlobal.Server = My.Settings.server
        clGlobal.Database = My.Settings.database
        clGlobal.UID = My.Settings.uid
        clGlobal.PWD = My.Settings.pwd
        clGlobal.Mainform = Me
        txthost.Text = clGlobal.Server
        txtdatabase.Text = clGlobal.Database
        txtusername.Text = clGlobal.UID
        txtpassword.Text = clGlobal.PWD
        Dim db As New Connection
        ' The same connection string is built by the test button. The Character Set part is added
        ' only when ST1(319) is true.
        db.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & clGlobal.Server & "; DATABASE=" & clGlobal.Database & ";UID=" & clGlobal.UID & ";PWD=" & clGlobal.PWD & ";" & IIf(clGlobal.ST1(319), "Character Set=utf8;", "") & "Option=" & "1 + 2 + 8 + 32 + 2048 + 16384"
        db.Open()
        Try
            Dim rs As New Recordset
            Dim tbl() As String = {"tblsettings1", "tblsettings2", "tblsettings3"}
            For tb As Byte = 0 To 2
                ' Rows for terminal 0 sort first and rows for intTerminal after them, so a
                ' terminal-specific value overwrites the shared default with the same id. When
                ' intTerminal is 0, only the shared rows are read.
                Dim strsql2 As String = " SELECT fldid,fldvalue from " & tbl(tb) & " where fldterminal = 0 or fldterminal = " & clGlobal.intTerminal & " ORDER by fldterminal,fldid;"
                rs.Open(strsql2, db)
                While Not rs.EOF
                    ' Only ids up to 400 are copied into the arrays; rows with larger ids are read
                    ' and ignored.
                    If rs.Fields("fldid").Value <= 400 Then
                        If tb = 0 Then
                            clGlobal.ST1(rs.Fields("fldid").Value) = rs.Fields("fldvalue").Value
                        ElseIf tb = 1 Then
                            clGlobal.ST2(rs.Fields("fldid").Value) = rs.Fields("fldvalue").Value
                        ElseIf tb = 2 Then
                            ' Null values from the third table are skipped, so a null terminal row
                            ' leaves the value already stored for that id, such as the terminal 0
                            ' default.
                            If Not IsDBNull(rs.Fields("fldvalue").Value) Then
                                clGlobal.ST3(rs.Fields("fldid").Value) = rs.Fields("fldvalue").Value
                            End If
                        End If
                    End If
                    rs.MoveNext()
                End While
                ' One Recordset is reused for all three tables and for the key query, so it must
                ' be closed before each reopen.
                rs.Close()
            Next
            ' The CAT connection form is created, shown, given one pass of the message loop and
            ' hidden again, so later WRITE calls go through a form that has been shown but is not
            ' visible.
            clGlobal.CATCONNECTION = New frmCATconnection
            clGlobal.CATCONNECTION.show()
            Application.DoEvents()
            clGlobal.CATCONNECTION.hide()
            txtreport.AppendText("database geopend" & vbCrLf)
            ' Selects keys of type 0 whose non-deleted reservation begins today and has a
            ' customer. The document id comes from a tblsettings2 row for terminal 0, chosen by
            ' the customer's language: 1 reads id 313, 2, 4 and 255 read 314, 3 reads 315, and any
            ' other value reads 312. The user variable @doc carries that id into the docname
            ' lookup, which yields an empty string when no letter matches.
            Dim strsql3 As String = " SELECT fldkey, fldbegindate, fldenddate, tblreservation.fldreservationid,tblreservation.fldcustomer,tblcustomerids.fldemail1, fldlanguage, concat(fldname,' ',fldfirstname1) as cusname,         @doc :=(CASE tblcustomerids.fldlanguage                 WHEN 1 THEN (SELECT fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 313)                 WHEN 2 THEN (SELECT fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 314)                 WHEN 4 THEN (SELECT fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 314)                 WHEN 255 THEN (SELECT fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 314)                 WHEN 3  THEN (SELECT fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 315)                 Else (Select fldvalue FROM tblsettings2 WHERE fldterminal = 0 And fldid = 312)                 End)As document,          IFNULL((SELECT fldlettername FROM tbldefaultletters WHERE fldletterid = @doc),'') AS docname  FROM tblkeys LEFT Join tblreservation On tblkeys.fldcustomerid = tblreservation.fldcustomer  LEFT JOIN tblcustomerids ON tblreservation.fldcustomer = tblcustomerids.fldcustomerid   LEFT JOIN tblcustomercontacts on tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0  WHERE tblreservation.flddeleted = 0 And fldbegindate = CURDATE() and fldcustomer <> 0 and tblkeys.fldtype=" & 0 & ";"
            rs.Open(strsql3, db, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            While Not rs.EOF
                Dim sleutel As String = rs.Fields("fldkey").Value
                txtreport.AppendText("Sleutel " & sleutel & " i behandeling." & vbCrLf)
                ' The key number is used both as the search id and as the card value of the Select
                ' message.
                Dim strsend As String = "<MESSAGE><Select><condition><id>" & sleutel & "</id></condition><card>" & sleutel & "</card></Select></MESSAGE>"
                Dim strreceive As String = clGlobal.CATCONNECTION.WRITE(strsend)
                txtreport.AppendText("result = " & vbCrLf & strreceive & vbCrLf)
                ' An empty reply is treated as a key the CAT server does not know; the Else branch
                ' records that in tblwarning.
                If strreceive.Length > 0 Then
                    txtreport.AppendText("sleutel " & sleutel & " werd gelezen." & vbCrLf)


                    Dim recordtype As String = clGlobal.CATCONNECTION.GetXMLValue(strreceive, "cardtypeid")
                    Dim sleutelnummer As String = clGlobal.CATCONNECTION.GetXMLValue(strreceive, "cardnr")

                    ' A reply whose cardtypeid is not numeric, or whose cardnr differs from the
                    ' key, is passed over with nothing logged.
                    If IsNumeric(recordtype) And sleutel = sleutelnummer Then
                        Dim recordnummer As Integer = recordtype
                        ' CDate followed by assignment to a String yields the current culture's
                        ' short date text. That text is compared with the "d/MM/yyyy" form below,
                        ' so the dates count as equal only when the culture also writes the day
                        ' without a leading zero, a two-digit month and slashes.
                        Dim kaartbegindate As String = CDate(clGlobal.CATCONNECTION.GetXMLValue(strreceive, "begindate"))
                        Dim kaartenddate As String = CDate(clGlobal.CATCONNECTION.GetXMLValue(strreceive, "enddate"))
                        Dim begindate As String = Format(rs.Fields("fldbegindate").Value, "d/MM/yyyy")
                        Dim enddate As String = Format(rs.Fields("fldenddate").Value, "d/MM/yyyy")
                        txtreport.AppendText("Van : " & kaartbegindate & " versus " & begindate & vbCrLf)
                        txtreport.AppendText("Tot : " & kaartenddate & " versus " & enddate & vbCrLf)
                        ' A difference in either the begin or the end date triggers a full card
                        ' update.
                        If kaartbegindate <> begindate Or kaartenddate <> enddate Then
                            txtreport.AppendText("kaart moet geupdated worden" & vbCrLf)
                            txtreport.AppendText("document versturen")
                            Dim strupdate As String = "<MESSAGE>"
                            strupdate += "<UPDATE>"
                            strupdate += "<condition>"
                            strupdate += "<id>" & sleutel & "</id>"
                            strupdate += "</condition>"
                            strupdate += "<card>"
                            strupdate += "<cardtypeid>" & recordtype & "</cardtypeid>"
                            ' The UPDATE message writes dates as "dd-MM-yyyy", with dashes and a
                            ' two-digit day, not in the form used for the comparison.
                            strupdate += "<begindate>" & Format(rs.Fields("fldbegindate").Value, "dd-MM-yyyy") & "</begindate>"
                            strupdate += "<enddate>" & Format(rs.Fields("fldenddate").Value, "dd-MM-yyyy") & "</enddate>"
                            ' The validity window is fixed at 08:00 on the begin date to 23:59 on
                            ' the end date.
                            Dim time As String = "08:00"
                            strupdate += "<begintime>" & time & "</begintime>"
                            time = "23:59"
                            strupdate += "<endtime>" & time & "</endtime>"
                            ' The blocked, superkey and title values are copied from the Select
                            ' reply so the update keeps them unchanged on the card.
                            strupdate += "<blocked>" & clGlobal.CATCONNECTION.GetXMLValue(strreceive, "blocked") & "</blocked>"
                            strupdate += "<superkey>" & clGlobal.CATCONNECTION.GetXMLValue(strreceive, "superkey") & "</superkey>"
                            strupdate += "<title>" & clGlobal.CATCONNECTION.GetXMLValue(strreceive, "title") & "</title>"
                            strupdate += "<masterkey>" & rs.Fields("fldreservationid").Value & "</masterkey>"
                            ' Language codes outside the listed cases add no language element to
                            ' the card.
                            Select Case CType(rs.Fields("fldlanguage").Value, clGlobal.Languages)
                                Case clGlobal.Languages.Dutch, clGlobal.Languages.Undefined
                                    strupdate += "<language>NL</language>"
                                Case clGlobal.Languages.english, clGlobal.Languages.Danish
                                    strupdate += "<language>EN</language>"
                                Case clGlobal.Languages.french
                                    strupdate += "<language>FR</language>"
                                Case clGlobal.Languages.german
                                    strupdate += "<language>DE</language>"
                            End Select
                            strupdate += "</card>"
                            strupdate += "</UPDATE>"
                            strupdate += "</MESSAGE>"
                            txtreport.AppendText("Sleutel " & sleutel & "wordt geschreven." & vbCrLf)
                            Dim strupdateresult As String = clGlobal.CATCONNECTION.WRITE(strupdate)
                            txtreport.AppendText("update result = " & vbCrLf & strupdateresult & vbCrLf)
                            ' Any text in the reply's error element counts as a failed update. It
                            ' is recorded in tblwarning, but the mail step below still runs.
                            Dim strerror As String = clGlobal.CATCONNECTION.GetXMLValue(strupdateresult, "error")
                            If strerror.Length > 0 Then
                                db.Execute("insert into tblwarning (fldwarning,flddatetime,flduserid,fldtimeok)values('kaart " & EscapeSql(sleutel) & " kon niet geupdated worden',now(),0,now());")
                                txtreport.AppendText("Sleutel " & sleutel & " kon niet geupdated worden" & vbCrLf)
                            End If
                            Application.DoEvents()

                            txtreport.AppendText("document id = " & rs.Fields("document").Value & vbCrLf)
                            txtreport.AppendText("email adres = " & rs.Fields("fldemail1").Value & vbCrLf)

                            ' Appending "" and applying Val turn a null or non-numeric document id
                            ' into 0, so a row with no configured document or no email address
                            ' sends nothing.
                            If Val(rs.Fields("document").Value & "") <> 0 And rs.Fields("fldemail1").Value & "" <> "" Then
                                If Not lstemail.Contains(rs.Fields("fldemail1").Value) Then
                                    lstemail.Add(rs.Fields("fldemail1").Value)
                                    txtreport.AppendText("Mail zal verstuurd worden" & vbCrLf)
                                    Dim maileditor As New editor
                                    ' A False result from Maildocument is recorded in tblerrors
                                    ' with the customer and reservation ids. The address stays in
                                    ' lstemail, so the mail is not retried for another key.
                                    If Not maileditor.Maildocument(db, rs.Fields("document").Value, "", rs.Fields("fldcustomer").Value, rs.Fields("fldreservationid").Value, 0, "", rs.Fields("docname").Value, rs.Fields("fldemail1").Value, False, "", Nothing, True, "", True) Then
                                        txtreport.AppendText("mail kon niet verstuurd worden naar " & rs.Fields("fldemail1").Value & vbCrLf)
                                        db.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'mail document CAT key update','error creating mail : customer(" & rs.Fields("fldcustomer").Value & ")/reservation(" & rs.Fields("fldreservationid").Value & ")','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")
                                    End If
                                End If
                            End If
                            Application.DoEvents()
                        Else
                            txtreport.AppendText("sleutel hoeft geüpdated worden niet ")
                        End If
                    End If
                Else
                    txtreport.AppendText("kaart " & sleutel & " is niet gekend Integer cat server" & vbCrLf)
                    db.Execute("insert into tblwarning (fldwarning,flddatetime,flduserid,fldtimeok)values('kaart " & EscapeSql(sleutel) & " is niet gekend Integer cat server',now(),0,now());")
                End If
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            ' Any exception ends the whole key loop, and the remaining keys wait for the next run.
            ' The message is shown and stored in tblerrors.
            txtreport.AppendText(ex.Message & vbCrLf)
            db.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'mail document CAT key update','error creating mail : customer(" & EscapeSql(ex.Message) & ")','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")
        Finally
            ' The connection is closed on both the normal and the error path before the log is
            ' written.
            db.Close()
        End Try
        ' The report is saved under PRESYSFOLDER\log in a file named by the current timestamp. End
        ' then stops the whole process, so the form does not stay open after Load.
        cm.SaveTextToFile(txtreport.Text, IO.Path.Combine(clGlobal.PRESYSFOLDER, "log", Format(Now, "yyyyMMddhhmmss") & ".log"), "", False)
        End
    End Sub
    ''' <summary>
    ''' Escapes a value for a single-quoted MySQL string literal and returns Nothing unchanged.
    ''' </summary>
    Private Function EscapeSql(value As String) As String
        If value Is Nothing Then Return value
        ' Backslashes are doubled before quotes are escaped; in the reverse order, the backslash
        ' added before each quote would be doubled too. For example, O'Brien becomes O\'Brien.
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function
    ''' <summary>
    ''' Opens its own connection and sends one document with fixed document, customer and address
    ''' values, reporting in txtreport only when Maildocument returns False.
    ''' </summary>
    Private Sub bttestmail_Click(sender As System.Object, e As System.EventArgs) Handles bttestmail.Click
        Dim maileditor As New editor
        Dim db As New Connection
        db.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & clGlobal.Server & "; DATABASE=" & clGlobal.Database & ";UID=" & clGlobal.UID & ";PWD=" & clGlobal.PWD & ";" & IIf(clGlobal.ST1(319), "Character Set=utf8;", "") & "Option=" & "1 + 2 + 8 + 32 + 2048 + 16384"
        db.Open()
        If Not maileditor.Maildocument(db, 118, "", 1000, 0, 0, "", "TEST EMAIL", "info@company.example", False, "", Nothing, True, "", True) Then
            txtreport.AppendText("mail kon niet verstuurd worden naar info@company.example" & vbCrLf)
        End If
        db.Close()

    End Sub
End Class
