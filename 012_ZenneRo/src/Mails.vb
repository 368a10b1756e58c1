' Shows a customer's received and sent e-mails in two grids and lets the user view or delete them.
' getMails is the entry point: it opens one connection, fills the received grid from tblmails by
' customer id, then reads up to three stored addresses of that customer and fills the sent grid
' from tblsendmails rows matching any of them. Selecting a grid row builds currentmail, which the
' double-click handlers pass on for viewing, while the show buttons build their own Mail from the
' selected row. Deleting flags the row in the database and removes it from the grid, and the load
' queries skip flagged rows.
Imports JalveRix.clsLibrary
Imports JalveRix.MailHandling
Imports JalveRix
Imports C1.Win.C1FlexGrid
Imports ADODB

Public Class Mails

    ''' <summary>
    ''' Shared by every method here for opening and closing connections and for reporting caught
    ''' exceptions.
    ''' </summary>
    Private mysql As New clMySQL
    ''' <summary>
    ''' Set by the row-change handlers of both grids and read by the double-click handlers, so it
    ''' follows whichever grid row was selected last; a sent row that is not available sets it to
    ''' Nothing.
    ''' </summary>
    Public currentmail As Mail
    Private cm As New clCommon

#Region "translation"
    ''' <summary>
    ''' Call translation engine
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Translate()
        ' Captions are replaced only when clGlobal._ML is True; otherwise the grids and buttons
        ' keep their designer texts. Columns are looked up by key, so each key used here must
        ' exist in its grid.
        Try
            If clGlobal._ML Then
                '** received mails
                ToolStripLabel1.Text = clGlobal._TL(2168) '"Ontvangen e-mails"
                btDeleteReceivedMail.ToolTipText = clGlobal._TL(2169) '"E-mail verwijderen"
                btShowReceivedMail.ToolTipText = clGlobal._TL(2170) '"E-mail tonen"
                vsReceived.Cols("datetime").Caption = clGlobal._TL(2171) '"Datum"
                vsReceived.Cols("mailid").Caption = clGlobal._TL(2172) '"Mail ID"
                vsReceived.Cols("reservation").Caption = clGlobal._TL(2173) '"Reservering"
                vsReceived.Cols("remark").Caption = clGlobal._TL(2174) '"Opmerking"

                '** send mails
                ToolStripLabel2.Text = clGlobal._TL(2175) '"Verzonden e-mails"
                btDeleteSendMail.ToolTipText = clGlobal._TL(2176) '"E-mail verwijderen"
                btShowSendMail.ToolTipText = clGlobal._TL(2177) '"E-mail tonen"
                vsSend.Cols("datetime").Caption = clGlobal._TL(2178) '"Datum"
                vsSend.Cols("mailid").Caption = clGlobal._TL(2179) '"Mail ID"
                vsSend.Cols("email").Caption = clGlobal._TL(2180) '"e-mailadres"
                vsSend.Cols("available").Caption = clGlobal._TL(2181) '"beschikbaar"
                vsSend.Cols("removed").Caption = clGlobal._TL(2182) '"Verwijderd"
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Get mails of customer
    ''' </summary>
    ''' <param name="lcustomerid"></param>
    ''' <remarks></remarks>
    Public Sub getMails(Optional ByVal lcustomerid As Long = 0)
        ' Declared outside the Try so the Finally block can check and close them.
        Dim dbconn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Dim sql As String = ""

        Try
            ' Painting is suspended while both grids are refilled; Finally turns it back on even
            ' when a query fails.
            vsReceived.Redraw = False
            vsSend.Redraw = False

            '** get send and received mails
            If lcustomerid > 0 Then

                '** open connection
                dbconn = mysql.open("", "", "", "", True)

                '** get received mails
                GetReceivedMails(dbconn, lcustomerid)

                '** get sended mail address
                sql = " select fldemail1,fldemail2,fldemail3 from tblcustomerids where fldcustomerid = " & lcustomerid & ";"
                ' The customer's up to three stored addresses decide which sent mails are listed,
                ' whereas received mails were matched by customer id.
                rs = New ADODB.Recordset
                rs.Open(sql, dbconn, 0, 1)
                If Not rs.EOF Then
                    ' The raw field values are passed on; GetSendMails leaves out any that are
                    ' empty strings.
                    GetSendMails(dbconn, rs.Fields("fldemail1").Value, rs.Fields("fldemail2").Value, rs.Fields("fldemail3").Value)
                Else
                    ' No customer row means no addresses, so only the header row of the sent grid
                    ' is kept.
                    vsSend.Rows.Count = 1
                End If
                rs.Close()

                '** close connection
                mysql.Close(dbconn)

            Else
                ' A customer id of zero or less, the default, clears both grids down to the header
                ' row without touching the database.
                vsReceived.Rows.Count = 1
                vsSend.Rows.Count = 1
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            ' These guards close the recordset and connection only if they are still open, which
            ' happens when an exception left the Try block early; on the normal path both are
            ' already closed.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If dbconn IsNot Nothing AndAlso dbconn.State <> ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
            vsReceived.Redraw = True
            vsSend.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' get received mails
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="lcustomerid"></param>
    ''' <remarks></remarks>
    Private Sub GetReceivedMails(ByVal dbconn As Connection, Optional ByVal lcustomerid As Long = 0)
        Dim rs As ADODB.Recordset
        Dim sql As String
        Dim i As Integer

        Try
            ' Reservation year and number come from correlated subqueries on tblreservation, so a
            ' mail is still listed when no reservation matches. Mails flagged deleted are excluded
            ' and rows come in ascending mail id order.
            sql = " SELECT fldmailid,flddatetime,tblmails.fldreservationid,(select fldyear from tblreservation where tblmails.fldreservationid = tblreservation.fldreservationid) as fldyear,(select fldresnr from tblreservation where tblmails.fldreservationid = tblreservation.fldreservationid) as fldresnr,fldremark,fldhandled from tblmails where flddeleted = 0 AND fldcustomerid = " & lcustomerid & " ORDER BY fldmailid;"
            rs = New ADODB.Recordset
            ' ADODB cursor type 0 and lock type 1 give a forward-only, read-only recordset, as in
            ' the other queries here.
            rs.Open(sql, dbconn, 0, 1)
            ' Row 0 is the grid header, so N records need N + 1 rows and fill rows 1 through N;
            ' for example 3 mails give Rows.Count 4.
            vsReceived.Rows.Count = rs.RecordCount + 1

            i = 1

            While Not rs.EOF
                vsReceived(i, "datetime") = rs.Fields("flddatetime").Value
                vsReceived(i, "mailid") = rs.Fields("fldmailid").Value
                ' The reservation cell is filled only for a positive reservation id and then holds
                ' a lstItem with that id and the text year, comma, number, e.g. year 5 and number
                ' 12 give "5, 12"; otherwise the cell is left as it is.
                If rs.Fields("fldreservationid").Value > 0 Then vsReceived(i, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "", 0)
                vsReceived(i, "remark") = rs.Fields("fldremark").Value

                i += 1
                rs.MoveNext()
            End While

            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs in Finally so column widths are adjusted even when filling stopped partway.
            vsReceived.AutoSizeCols(1)
        End Try
    End Sub

    ''' <summary>
    ''' Get send mails correnpond to customer email addresses
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="mail1"></param>
    ''' <param name="mail2"></param>
    ''' <param name="mail3"></param>
    ''' <remarks></remarks>
    Private Sub GetSendMails(ByVal dbconn As ADODB.Connection, Optional ByVal mail1 As String = "", Optional ByVal mail2 As String = "", Optional ByVal mail3 As String = "")
        Dim sendrs As Recordset
        Dim sendsql As String
        Dim sendmail As String
        Dim i As Integer

        Try
            ' sendmail becomes the OR-joined condition for the non-empty addresses only; " OR " is
            ' added only when something is already in it, so no dangling OR appears whichever
            ' addresses are missing.
            sendmail = ""

            '** get recordsets
            If mail1.Length > 0 Then sendmail = " fldemail = '" & mail1.Replace("\", "\\").Replace("'", "\'") & "'"
            If mail2.Length > 0 Then
                If sendmail.Length > 0 Then sendmail &= " OR "
                sendmail &= "fldemail = '" & mail2.Replace("\", "\\").Replace("'", "\'") & "'"
            End If
            If mail3.Length > 0 Then
                If sendmail.Length > 0 Then sendmail &= " OR "
                sendmail &= "fldemail = '" & mail3.Replace("\", "\\").Replace("'", "\'") & "'"
            End If
            If sendmail.Length > 0 Then
                ' The OR condition is put in parentheses so flddeleted = 0 applies to every
                ' address.
                sendsql = "select fldsendid,flddatetime,fldemail,fldavailable,fldnoattachements from tblsendmails where flddeleted = 0 AND (" & sendmail & ") ORDER BY fldsendid;"
                sendrs = New Recordset
                sendrs.Open(sendsql, dbconn, 0, 1)
                ' Same header-row offset as in the received grid.
                vsSend.Rows.Count = sendrs.RecordCount + 1

                i = 1

                '** loop through send mails
                While Not sendrs.EOF
                    vsSend(i, "datetime") = sendrs.Fields("flddatetime").Value
                    vsSend(i, "mailid") = sendrs.Fields("fldsendid").Value
                    vsSend(i, "email") = sendrs.Fields("fldemail").Value
                    ' CBool turns any nonzero database value into True; the available column later
                    ' decides whether a sent mail can be opened.
                    vsSend(i, "available") = CBool(sendrs.Fields("fldavailable").Value)
                    vsSend(i, "removed") = CBool(sendrs.Fields("fldnoattachements").Value)

                    i += 1
                    sendrs.MoveNext()
                End While

                sendrs.Close()

            Else
                ' With no addresses no query is run and the grid keeps only its header.
                vsSend.Rows.Count = 1

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsSend.AutoSizeCols(1)
        End Try
    End Sub

    ''' <summary>
    ''' Delete received mail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btDeleteReceivedMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDeleteReceivedMail.Click
        Dim mailid As Long
        Dim dbconn As Connection

        Try
            ' Row 0 is the header, so a positive Row means a data row is selected.
            If vsReceived.Row > 0 Then
                mailid = vsReceived(vsReceived.Row, "mailid")

                If mailid > 0 Then
                    '** open connection
                    dbconn = mysql.open("", "", "", "", True)

                    ' The mail is only flagged as deleted, and the load query filters on
                    ' flddeleted = 0, so it does not come back on reload. The grid row is removed
                    ' after the update, so if the update throws the row stays visible.
                    dbconn.Execute(" update tblmails set flddeleted = 1 where fldmailid = " & mailid & ";")
                    vsReceived.Rows.Remove(vsReceived.Row)

                    '** close connection
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Delete send mail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btDeleteSendMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDeleteSendMail.Click
        Dim mailid As Long
        Dim dbconn As Connection

        Try
            If vsSend.Row > 0 Then
                mailid = vsSend(vsSend.Row, "mailid")

                If mailid > 0 Then

                    '** open connection
                    dbconn = mysql.open("", "", "", "", True)

                    ' The mailid column of this grid holds fldsendid, so the flag is set in
                    ' tblsendmails.
                    dbconn.Execute(" update tblsendmails set flddeleted = 1 where fldsendid = " & mailid & ";")
                    vsSend.Rows.Remove(vsSend.Row)

                    '** close connection
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' View received mail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btShowReceivedMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btShowReceivedMail.Click
        ' The mail is built from the selected row of the received grid.
        Dim mailid As Long

        If vsReceived.Row > 0 Then
            mailid = vsReceived(vsReceived.Row, "mailid")
            ' Built from the selected row rather than from currentmail; True marks it as received,
            ' as in vsReceived_AfterRowColChange.
            cm.ViewMail(New Mail(True, mailid))
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens when the selected sent mail is not marked available; False marks the Mail as
    ''' sent.
    ''' </summary>
    Private Sub btShowSendMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btShowSendMail.Click
        ' The mail is built from the selected row of the sent grid, if it is still available.
        If vsSend.Row > 0 AndAlso vsSend(vsSend.Row, "available") Then cm.ViewMail(New Mail(False, vsSend(vsSend.Row, "mailid")))
    End Sub

    ''' <summary>
    ''' Keeps currentmail in step with the received grid selection; selecting the header row leaves
    ''' the previous value in place.
    ''' </summary>
    Private Sub vsReceived_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsReceived.AfterRowColChange
        Dim mailid As Long

        If vsReceived.Row > 0 Then
            mailid = vsReceived(vsReceived.Row, "mailid")
            currentmail = New Mail(True, mailid)
        End If
    End Sub

    ''' <summary>
    ''' For a sent row that is not available currentmail is cleared, so a following double-click
    ''' passes Nothing.
    ''' </summary>
    Private Sub vsSend_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsSend.AfterRowColChange
        Dim mailid As Long
        Dim available As Boolean

        If vsSend.Row > 0 Then
            mailid = vsSend(vsSend.Row, "mailid")
            available = vsSend(vsSend.Row, "available")
            If available Then currentmail = New Mail(False, mailid) Else currentmail = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Uses currentmail rather than the clicked row, so it relies on AfterRowColChange having run
    ''' for the current selection.
    ''' </summary>
    Private Sub vsReceived_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsReceived.DoubleClick
        cm.ViewMail(currentmail)
    End Sub

    ''' <summary>
    ''' Same as for the received grid; after an unavailable sent row was selected this passes
    ''' Nothing.
    ''' </summary>
    Private Sub vsSend_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsSend.DoubleClick
        cm.ViewMail(currentmail)
    End Sub

    ''' <summary>
    ''' Control load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Mails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '** translate text
        Translate()

        '** set configurations
        vsReceived.Cols("reservation").Visible = clGlobal.ST1(2)
    End Sub
End Class
