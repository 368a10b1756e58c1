' Lets the user find a ticket by date range, customer, reservation and detail description, shows
' the matches in the grid with their total and contact name, and hands the chosen ticket id back
' to the caller. The customer and reservation picker buttons store their ids in form fields that
' Searchticket reads as filters. Searchticket needs an already opened connection from its caller:
' sSearchticket opens and closes one around it, and the picker handlers reuse the connection they
' opened for their lookups. Confirming with OK puts the selected ticket id in Result and closes
' the dialog with an OK result.
Imports JalveRix
Imports JalveRix.clGlobal
Imports C1.Win.C1FlexGrid

Public Class frmSearchtTicket
    ''' <summary>
    ''' Zero means no customer filter; set from the customer picker and also passed to the
    ''' reservation picker.
    ''' </summary>
    Dim cCustomerid As Int64 = 0
    Dim cReservationid As Int64 = 0
    ''' <summary>
    ''' Starting values for the date picker, today by default, replaced by the text boxes when those
    ''' hold valid dates.
    ''' </summary>
    Dim dtf As Date = Now.Date
    Dim dtt As Date = Now.Date
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Taken from column 1 of the selected grid row when OK is pressed.
    ''' </summary>
    Public Result As Long

    ''' <summary>
    ''' Only runs when _ML is set; otherwise the designer captions stay, and any failure goes to
    ''' Errorhandler instead of being rethrown.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(2082)
                Label1.Text = _TL(2083)
                Label2.Text = _TL(2084)
                Label3.Text = _TL(2085)
                Label5.Text = _TL(2086)

                vs.Cols("ticket").Caption = _TL(2087)
                vs.Cols("total").Caption = _TL(2088)
                vs.Cols("name").Caption = _TL(2089)

                btOK.Text = _TL(2090)
                btCancel.Text = _TL(2091)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Each active filter is added with WHERE when strsearch is still empty and with AND otherwise,
    ''' so any mix of filters yields valid SQL.
    ''' </summary>
    Private Sub Searchticket(ByVal dbconn As ADODB.Connection)
        Dim mysql As New clMySQL
        Try
            ' Total is the sum of nights × quantity × price over the ticket's detail rows, and
            ' name comes from the contact with index 0.
            Dim strsql As String = " select fldticketid, (select sum(fldnights*fldqty*fldprice) from tblticketdetail where tblticketdetail.fldticketid = tblticket.fldticketid) as total, (select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblticket.fldcustomerid AND tblcustomercontacts.fldindex = 0)AS name FROM tblticket "
            Dim strsearch As String = ""
            Dim rs As ADODB.Recordset
            Dim cmd As New ADODB.Command
            Dim count As Integer

            If IsDate(dtBegin.Text) Then
                strsearch = " WHERE tblticket.flddatetime >= '" & Format(CDate(dtBegin.Text), "yyyy-MM-dd") & "'"
            End If
            If IsDate(dtEnd.Text) Then
                If strsearch.Length > 0 Then
                    ' The upper bound is the day after the end date and is exclusive, so tickets
                    ' at any time on the end day match, e.g. an end of the 5th gives "< the 6th".
                    strsearch &= " and tblticket.flddatetime < '" & Format(CDate(dtEnd.Text).AddDays(1), "yyyy-MM-dd") & "'"
                Else
                    strsearch = " WHERE tblticket.flddatetime < '" & Format(CDate(dtEnd.Text).AddDays(1), "yyyy-MM-dd") & "'"
                End If
            End If
            If cCustomerid > 0 Then
                If strsearch.Length = 0 Then
                    strsearch = " WHERE tblticket.fldcustomerid = " & cCustomerid & " "
                Else
                    strsearch &= " AND tblticket.fldcustomerid = " & cCustomerid & " "
                End If
            End If
            If cReservationid > 0 Then
                If strsearch.Length = 0 Then
                    strsearch = " WHERE tblticket.fldreservationid = " & cReservationid & " "
                Else
                    strsearch &= " AND tblticket.fldreservationid = " & cReservationid & " "
                End If
            End If

            ' Show records with the string 
            If txtDescription.Text.Length > 0 Then
                If strsearch.Length = 0 Then
                    strsearch = " WHERE "
                Else
                    strsearch &= " AND "
                End If
                ' The ? placeholder is bound by the parameter appended below, so the typed text
                ' never becomes part of the SQL string.
                strsearch = strsearch & " fldticketid IN (SELECT fldticketid from tblticketdetail where flddescription like ?)"
                ' Wildcards on both sides make this a substring match anywhere in a detail
                ' description.
                Dim description As String = "%" & txtDescription.Text & "%"
                cmd.Parameters.Append(cmd.CreateParameter("description", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, description.Length), description))
            End If

            strsql &= strsearch & " ORDER BY fldticketid"

            cmd.ActiveConnection = dbconn
            cmd.CommandText = strsql
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText

            With vs
                .Redraw = False

                rs = New ADODB.Recordset
                rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' Row 0 is the fixed header, so data rows start at 1 and the grid needs one row
                ' more than the record count.
                .Rows.Count = rs.RecordCount + 1

                count = 1
                While Not rs.EOF
                    ' The ticket id is written to both columns 1 and 2, and btOK_Click reads
                    ' column 1.
                    vs(count, 1) = rs.Fields("fldticketid").Value
                    vs(count, 2) = rs.Fields("fldticketid").Value
                    vs(count, 3) = rs.Fields("total").Value
                    vs(count, 4) = rs.Fields("name").Value
                    count += 1
                    rs.MoveNext()
                End While
                rs.Close()

                .AutoSizeCols(1)
                .Redraw = True
            End With

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Used by the search and date buttons, which have no connection of their own open.
    ''' </summary>
    Private Sub sSearchticket()
        Dim dbconn As ADODB.Connection
        Try
            dbconn = mysql.open("", "", "", "", True)
            Searchticket(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmSearchtTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        translate()
        ' The reservation label, text box and button only show when ST1(2) is set.
        Label3.Visible = ST1(2)
        txtReservation.Visible = ST1(2)
        btReservation.Visible = ST1(2)
    End Sub

    Private Sub btsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btsearch.Click
        sSearchticket()
    End Sub

    Private Sub btSelectDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectDates.Click
        Dim clcommon As New clCommon

        ' Seeds the picker with the current filter, and the search below runs whether or not the
        ' picker was confirmed.
        If IsDate(dtBegin.Text) Then dtf = dtBegin.Text
        If IsDate(dtEnd.Text) Then dtt = dtEnd.Text

        If clcommon.Selectdates(dtf, dtt) Then
            dtBegin.Text = dtf
            dtEnd.Text = dtt
        End If

        sSearchticket()

    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            Dim clcommon As New clCommon
            Dim dbconn As ADODB.Connection

            ' A non-positive id clears the name and leaves the grid as it is, but the stored id
            ' then turns the customer filter off at the next search.
            cCustomerid = clcommon.GetCustomerID(enCustomerType.Common, "")
            If cCustomerid > 0 Then
                dbconn = mysql.open("", "", "", "", True)
                txtcustomer.Text = clcommon.GetCustomerName(dbconn, cCustomerid)

                Searchticket(dbconn)

                mysql.Close(dbconn)
            Else
                txtcustomer.Clear()
            End If
        Catch ex As Exception
            Dim mysql As New clMySQL
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Dim procedures As New Procedures
        Dim dbconn As ADODB.Connection

        Cursor = Cursors.WaitCursor
        Try
            dbconn = mysql.open("", "", "", "", True)
            ' The picker gets the current customer id, and the search reruns even when no
            ' reservation was chosen, which drops the reservation filter.
            cReservationid = procedures.SelectReservation(cCustomerid, 0, ResStatus.Onbepaald, True)
            If cReservationid <> 0 Then
                txtReservation.Text = procedures.getReservationDescription(dbconn, cReservationid)
            Else
                txtReservation.Clear()
            End If

            Searchticket(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Placed after the Try block so the normal cursor comes back even when the lookup or
        ' search failed.
        Cursor = Cursors.Default
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click

        ' The dialog only closes when a data row is selected and its ticket id is positive;
        ' otherwise it stays open.
        If vs.Row > 0 Then
            Result = vs.GetData(vs.Row, 1)
            If Result > 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

End Class
