' Sends an SMS through an HTTP gateway and fills a list control with invoice groups from the
' database. Send_SMS posts the account credentials, recipient, message, a mail value and the
' priority. It returns True only when the gateway's JSON reply has result "ok". Whenever the reply
' parses, it stores the gateway's max and accepted counts in SMS_MAX and SMS_ACCEPTED.
' getInvoiceGroups uses the caller's open connection and leaves it open.
Imports ADODB

Partial Public Class clCommon

    Public Function Send_SMS(number As String, message As String, Optional priority As String = "o") As Boolean

        Dim ret As Boolean = False

        'Haal SMS rekeningdata op 
        Dim account As String = ST3(223)
        Dim pwd As String = ST3(224)
        ' If either credential is empty, no request is sent and the function returns False.
        If (account.Length > 0 And pwd.Length > 0) Then
            Dim req As New Chilkat.Http
            Dim success As Boolean = False

            'Any string unlocks the component for the 1st 30 days.
            success = req.UnlockComponent("CHILKAT_UNLOCK_CODE")
            If (success) Then
                Dim postReq1 As New Chilkat.HttpRequest()

                postReq1.AddParam("account", account)
                postReq1.AddParam("pwd", pwd)
                postReq1.AddParam("number", number)
                postReq1.AddParam("message", message)
                postReq1.AddParam("mail", ST3(105))
                postReq1.AddParam("priority", priority)

                Dim resp As Chilkat.HttpResponse = req.PostUrlEncoded("https://sms-gateway.example/add_sms.php", postReq1)
                ' On a transport failure the request object's error text is shown to the user, and
                ' False is returned.
                If resp Is Nothing Then
                    MessageBox.Show(req.LastErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim json_string As String = resp.BodyStr
                    Dim json As New Chilkat.JsonObject()
                    success = json.Load(json_string)
                    If success Then
                        ' Any result other than "ok", including "max_exceeded", leaves the return
                        ' value False.
                        If json.StringOf("result") = "ok" Then
                            ret = True
                        ElseIf json.StringOf("result") = "max_exceeded" Then
                            ' The warning is written through its own connection, which is opened
                            ' and closed here.
                            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                            CreateWarning("Maximum aantal SMS werd overschreden voor deze maand.", 0, 0, dbconn, False)
                            mysql.Close(dbconn)
                        End If
                        ' These counters are updated for every parsed reply, whatever the result
                        ' value.
                        SMS_MAX = CInt(json.StringOf("max"))
                        SMS_ACCEPTED = CInt(json.StringOf("accepted"))
                    End If
                End If
            End If
        End If
        Return ret
    End Function

    Public Sub getInvoiceGroups(dbconn As ADODB.Connection, c As Object)
        ' "Alle" is added first and selected, so index 0 means all groups and real group names
        ' start at index 1. Items are appended without clearing, so a second call adds duplicates.
        c.Items.Add("Alle")
        c.SelectedIndex = 0
        Dim sql As String = "select fldgroup from tblinvoicegroup order by fldid;"
        Dim rs As Recordset = New Recordset
        rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
        While (Not rs.EOF)
            c.Items.Add(rs.Fields("fldgroup").Value)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub


End Class
