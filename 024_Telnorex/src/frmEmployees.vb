' Edits the door cards and access profiles for each contact of the customer behind one
' reservation. SetRes must run before Timer1 ticks, because the tick uses the stored reservation
' id to fill the contact grid vsCustomer and the profile list, and it only then clears the loading
' flag. Moving between contact rows first writes the contact being left and then reads the new
' one. Reading and writing both go through rallalor.exe, a TelnorexCustomer file and the tblkeys
' table. Scanned cards arrive as text in txtAdd, and most other controls hand focus back to it.
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmEmployees
    ''' <summary>
    ''' Set only through SetRes; Timer1_Tick uses it to look up the reservation description and the
    ''' customer whose contacts fill the grid.
    ''' </summary>
    Public cReservationid As Long
    Private mysql As New JalveRix.clMySQL
    Private telnorex As New telnorex
    Private cEnddate As DateTime
    Private cBegindate As DateTime
    ''' <summary>
    ''' Shared end-of-day time. AddKey overwrites it with 13:00:00 or 18:00:00 before each use,
    ''' depending on the month of cEnddate.
    ''' </summary>
    Private EndTime As String = "13:00:00"
    ''' <summary>
    ''' Stays True until Timer1_Tick has filled the contact grid, so the row-change handlers do not
    ''' read or write contacts while rows are still being created.
    ''' </summary>
    Private loading As Boolean = True
    Private cm As New clCommon
    ''' <summary>
    ''' Set to True as the last step of Timer1_Tick, after contacts and profiles are shown and the
    ''' first contact is selected.
    ''' </summary>
    Public dataloaded As Boolean = False
    ''' <summary>
    ''' Stores the reservation id and its dates. AddKey and setNewEnddate compute card end times
    ''' from the end date, so this must be called before cards are added.
    ''' </summary>
    Public Sub SetRes(lReservationid As Long, ByVal Begindate As DateTime, ByVal enddate As DateTime)
        cReservationid = lReservationid
        cBegindate = Begindate
        cEnddate = enddate
    End Sub

    ''' <summary>
    ''' Reloads the profile list from tblaccessprofiles in fldorder order. Each item is checked only
    ''' if its flddefault is "1", so this call also resets the list to the default selection.
    ''' </summary>
    Private Sub GetAccessProfiles(ByVal dbconn As ADODB.Connection)
        Dim query As String
        Dim res As New ADODB.Recordset

        lstAccessProfiles.Items.Clear()
        query = "select * from tblaccessprofiles order by fldorder"

        res.Open(query, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not res.EOF
            ' Each item holds the profile id and description. readCustomer and WriteCustomer later
            ' match and collect checked items by this id.
            lstAccessProfiles.Items.Add(New telnorex.Access(res.Fields("fldid").Value, res.Fields("flddescription").Value), IIf(res.Fields("flddefault").Value = "1", True, False))
            res.MoveNext()
        Loop
        res.Close()

    End Sub

    ''' <summary>
    ''' Builds an input varchar parameter sized to the value's length. Math.Max keeps the size at
    ''' least 1, so an empty card number still gets a positive size.
    ''' </summary>
    Private Function KeyParameter(ByVal cmd As ADODB.Command, ByVal name As String, ByVal value As String) As ADODB.Parameter
        Return cmd.CreateParameter(name, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(value)), value)
    End Function

    ''' <summary>
    ''' Asks rallalor.exe to fetch the contact (argument "r" plus the code) and waits up to five
    ''' seconds. It then loads the resulting TelnorexCustomer file into the active and anti-passback
    ''' checkboxes, the card grid and the profile checks.
    ''' </summary>
    Private Function readCustomer(ByVal lCode As String) As Boolean
        Dim Result As Boolean = False
        Dim i As Integer
        Dim rowindex As Integer

        Dim myprocess As Process = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "r" & lCode)
        myprocess.WaitForExit(5000)

        ' Keeps only the header row, so the previous contact's cards are gone before this
        ' contact's badges are added from row 1 on.
        vsCards.Rows.Count = 1

        Dim ltelnorexcustomer As New telnorex.TelnorexCustomer(lCode)

        Dim sFile As String = ltelnorexcustomer.fromFile()
        Try
            chkActive.Checked = ltelnorexcustomer.GetActive
            ckhIgnoreAntiPassback.Checked = ltelnorexcustomer.GetIgnoreAntipassback
            For Each bd As telnorex.Badge In ltelnorexcustomer.GetBadges
                vsCards.Rows.Count += 1
                rowindex = vsCards.Rows.Count - 1
                vsCards(rowindex, "number") = bd.GetNumber
                vsCards(rowindex, "valid") = bd.GetValid
                vsCards(rowindex, "from") = bd.GetFrom
                vsCards(rowindex, "till") = bd.GetTill
            Next bd

            ' A contact without a file (not yet in the door system) starts from the default
            ' profiles, as on the first load; any other contact shows only its own profiles.
            If sFile.Length = 0 Then
                ClearAccessProfiles()
            Else
                ' The list keeps its items, but all checks are removed, so only the profiles
                ' listed in the contact's file end up checked by the loop below.
                For i = 0 To lstAccessProfiles.Items.Count - 1
                    lstAccessProfiles.SetItemChecked(i, False)
                Next
            End If

            Dim lacc As telnorex.Access
            ' Each list item is checked if any profile in the file has the same id. File profiles
            ' with no matching list item are dropped.
            For i = 0 To lstAccessProfiles.Items.Count - 1
                lacc = CType(lstAccessProfiles.Items(i), telnorex.Access)
                For Each accpro As telnorex.Access In ltelnorexcustomer.getAccessProfiles
                    If accpro.GetID() = lacc.GetID() Then
                        lstAccessProfiles.SetItemChecked(i, True)
                    End If
                Next
            Next

        Catch ex As Exception
            ' On any failure the form falls back to an inactive contact with the default profiles.
            ' Cards already added to the grid before the error stay there.
            MsgBox(ex.Message)
            chkActive.Checked = False
            ckhIgnoreAntiPassback.Checked = False
            ClearAccessProfiles()
        End Try


        Return Result
    End Function

    ''' <summary>
    ''' Despite its name, this opens its own connection and reloads the list, which restores the
    ''' default checks rather than clearing them all.
    ''' </summary>
    Private Sub ClearAccessProfiles()
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        GetAccessProfiles(dbconn)
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Saves the selected contact in a fixed order: it builds a TelnorexCustomer from the grids,
    ''' writes it to file, replaces the contact's tblkeys rows, then runs rallalor.exe with "w". It
    ''' returns True only when all of these steps finish without an exception.
    ''' </summary>
    Public Function WriteCustomer() As Boolean
        Dim Result As Boolean = False
        Dim dbconn As ADODB.Connection = Nothing
        Try
            ' Row 0 is the header, so nothing is saved while no contact row is selected.
            If vsCustomer.Row > 0 Then
                ' The customer number is the first seven characters of clGlobal.Database, a hyphen
                ' and the contact's fldcode, cut to 20 characters. AddKey and btDeleteAll build it
                ' the same way.
                Dim lNumber As String = clGlobal.Database.Substring(0, 7) & "-" & vsCustomer(vsCustomer.Row, "fldcode")
                lNumber = lNumber.Substring(0, 20)
                Dim lTelnorexCustomer As New telnorex.TelnorexCustomer(lNumber)
                lTelnorexCustomer.SetNames(vsCustomer(vsCustomer.Row, "fldfirstname"), vsCustomer(vsCustomer.Row, "fldname"))
                lTelnorexCustomer.SetActive(chkActive.Checked)
                lTelnorexCustomer.SetIgnoreAntiPassBack(ckhIgnoreAntiPassback.Checked)
                ' Badges and profiles are cleared before being re-added from the grid and list, so
                ' the file mirrors exactly what the form shows.
                lTelnorexCustomer.clearBadges()
                If vsCards.Rows.Count > 1 Then
                    For i = 1 To vsCards.Rows.Count - 1
                        lTelnorexCustomer.addBadge(vsCards(i, "valid"), vsCards(i, "number"), vsCards(i, "from"), vsCards(i, "till"))
                    Next
                End If

                lTelnorexCustomer.ClearAccessProfiles()
                For i = 0 To lstAccessProfiles.Items.Count - 1
                    If lstAccessProfiles.GetItemChecked(i) Then
                        Dim accpro As telnorex.Access = CType(lstAccessProfiles.Items(i), telnorex.Access)
                        lTelnorexCustomer.AddAccessProfile(accpro.GetID, accpro.GetDesciption)
                    End If
                Next

                ' The file must be written before rallalor.exe is started with "w" further down.
                lTelnorexCustomer.tofile()

                dbconn = mysql.open("", "", "", "", True)
                Dim query As String

                ' Splits the number at "." and then at "-". For "ABCDEFG-000123.00002", nm(1) is
                ' "00002", which gives index 2, and is_(1) is "000123", which gives customer id
                ' 123.
                Dim nm() As String = Split(lNumber, ".")
                Dim is_() As String = Split(nm(0), "-")
                Dim lcustid As Long = is_(1)
                Dim lcustindex As Integer = nm(1)

                ' Every key row for this contact is deleted first and then re-inserted from the
                ' grid, so cards removed in the grid also leave tblkeys.
                query = "delete from tblkeys where fldcustomerid = " & lcustid & " and fldcustomerindex = " & lcustindex & ";"
                dbconn.Execute(query)
                mysql.addErrTransaction(dbconn, "DELETE KEY => frmemployees.writecustomer", query)

                query = ""
                If vsCards.Rows.Count > 1 Then
                    Dim inscmd As New ADODB.Command
                    inscmd.ActiveConnection = dbconn

                    For i = 1 To vsCards.Rows.Count - 1
                        If query.Length > 0 Then
                            query &= ","
                        End If
                        ' One placeholder group per card, with the grid row as fldindex. With two
                        ' cards for customer 123, index 2, this builds
                        ' "(?,123,1,'','','',2),(?,123,2,'','','',2)". The parameters are appended
                        ' in the same order, so each ? takes its row's number.
                        query += "(?," & lcustid & "," & i & ",'','',''," & lcustindex & ")"
                        inscmd.Parameters.Append(KeyParameter(inscmd, "fldkey" & i, vsCards(i, "number") & ""))

                    Next i

                    If query.Length > 0 Then
                        query = "insert into tblkeys (fldkey,fldcustomerid,fldindex,fldextra1,fldextra2,fldextra3,fldcustomerindex)values" & query & ";"
                    End If
                    inscmd.CommandText = query
                    inscmd.Execute()

                End If

                dbconn.Close()
                ' The connection is closed before rallalor.exe gets "w" and the number, and the
                ' wait is capped at five seconds.
                Dim myprocess As Process = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "w" & lNumber)
                myprocess.WaitForExit(5000)
                Result = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            ' Closes the connection only if it was opened and is still open, so a failure before
            ' mysql.open does not cause a second error here.
            If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then
                dbconn.Close()
            End If
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Saves the selected contact before the form closes. The close happens even if the save fails,
    ''' and the failure is then only shown in a message.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        WriteCustomer()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the newly selected contact once loading is over. Row 0 is the header and is ignored.
    ''' </summary>
    Private Sub vsCustomer_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsCustomer.AfterRowColChange
        If Not loading Then
            With e.NewRange
                If .r1 > 0 Then
                    readCustomer(clGlobal.Database.Substring(0, 7) & "-" & vsCustomer(vsCustomer.Row, "fldcode"))
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Saves the contact being left before the selection moves. WriteCustomer reads vsCustomer.Row,
    ''' so this relies on the grid still reporting the old row at this point.
    ''' </summary>
    Private Sub vsCustomer_BeforeRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsCustomer.BeforeRowColChange
        If Not loading Then
            With e.OldRange
                If .r1 > 0 Then
                    WriteCustomer()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Yellow while txtAdd has focus and red once it loses it, showing whether a scan will land in
    ''' the text box.
    ''' </summary>
    Private Sub txtAdd_GotFocus(sender As Object, e As EventArgs) Handles txtAdd.GotFocus
        txtAdd.BackColor = Color.Yellow
    End Sub

    Private Sub txtAdd_LostFocus(sender As Object, e As EventArgs) Handles txtAdd.LostFocus
        txtAdd.BackColor = Color.Red
    End Sub

    Private Sub txtAdd_TextChanged(sender As Object, e As EventArgs) Handles txtAdd.TextChanged
        Dim number As String
        'REM De kaart uitlezer stuurt \r\n terug, vandaar dat we eerst deze berichten controleren.

        If txtAdd.Text.EndsWith(vbLf) Then
            ' The reader ends with Enter: CR LF, or LF alone where Enter gives only that (Mono); the
            ' line end is cut off, so "00123" plus Enter gives "00123".
            number = txtAdd.Text.TrimEnd(vbCr, vbLf)
            ' The box is cleared before AddKey runs, so the next scan starts empty even if AddKey
            ' shows a message.
            txtAdd.Clear()
            AddKey(number)
            ' A contact that ends up with at least one card is marked active automatically.
            If vsCards.Rows.Count > 1 Then
                chkActive.Checked = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds a scanned card to the selected contact's grid after three checks. The card must not
    ''' already be in the grid; it must not belong to another contact unless the user releases it;
    ''' and the current time must be before the reservation end time.
    ''' </summary>
    Private Sub AddKey(lNumber As String)
        Dim i As Integer
        Dim number As String = lNumber
        ' Leading zeros are removed, so "000456" becomes "456". A number made only of zeros
        ' becomes an empty string.
        Do While number.StartsWith("0")
            number = number.Substring(1)
        Loop
        Dim Found As Integer = 0
        If vsCards.Rows.Count > 1 Then
            ' Compares against the numbers already in the grid. Found ends up as the last matching
            ' row, or 0 when there is no match.
            For i = 1 To vsCards.Rows.Count - 1
                If vsCards(i, "number") = number Then
                    Found = i
                End If
            Next
        End If

        If Found = 0 Then
            Dim Exists As Boolean = False
            ' Splits the contact number as WriteCustomer does. If the part before "." does not
            ' split into exactly two pieces, the customer id stays 0.
            Dim lm As String = clGlobal.Database.Substring(0, 7) & "-" & vsCustomer(vsCustomer.Row, "fldcode")
            lm = lm.Substring(0, 20)
            Dim lnm() As String = Split(lm, ".")
            Dim li() As String = Split(lnm(0), "-")
            Dim lcustid As Long = 0
            If li.Length = 2 Then
                lcustid = li(1)
            End If
            Dim lcustindex As Integer = lnm(1)
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim queryStr As String
            ' Finds the key under any other contact: a different customer id or a different index
            ' of the same customer. The key itself is passed as a parameter.
            queryStr = "select fldcustomerid,fldcustomerindex from tblkeys where (fldcustomerid <> " & lcustid & " or fldcustomerindex <> " & lcustindex & ") and fldkey = ?;"
            Dim selcmd As New ADODB.Command
            selcmd.ActiveConnection = dbconn
            selcmd.CommandText = queryStr
            selcmd.Parameters.Append(KeyParameter(selcmd, "fldkey", number))
            Dim lrs As New ADODB.Recordset
            lrs.Open(selcmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If Not lrs.EOF() Then
                Exists = True
                lcustid = lrs.Fields("fldcustomerid").Value
                lcustindex = lrs.Fields("fldcustomerindex").Value
            End If
            lrs.Close()

            If Exists Then
                ' Answering Yes releases the card from the other contact, first in its door-system
                ' file through rallalor.exe ("r", edit, "w") and then in tblkeys.
                If MessageBox.Show("Deze kaart is reeds gekoppeld aan klant " & cm.GetCustomerName(dbconn, lcustid) & "." & vbLf & "Deze kaart kan niet gekoppeld worden." & vbCrLf & "Kaart " & number & " vrijgeven?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' The other contact's number is rebuilt from the customer id and index found
                    ' in tblkeys, using the same database prefix and 20-character cut.
                    Dim ln As String = clGlobal.Database.Substring(0, 7) & "-" & telnorex.CreateCustomerSearch(lcustid, lcustindex)
                    ln = ln.Substring(0, 20)
                    Dim myprocess As Process = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "r" & ln)
                    myprocess.WaitForExit(5000)
                    Dim ltelnorexcustomer As New telnorex.TelnorexCustomer(ln)
                    ltelnorexcustomer.fromFile()
                    ltelnorexcustomer.DeleteBadge(number)
                    ltelnorexcustomer.tofile()
                    myprocess = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "w" & ln)
                    myprocess.WaitForExit(5000)

                    Dim sn As String = number
                    Do While sn.StartsWith("0")
                        sn = sn.Substring(1)
                    Loop
                    ' Deletes only this key for that one contact. Its other cards are left in
                    ' tblkeys.
                    queryStr = "delete from tblkeys where fldcustomerid = " & lcustid & " and fldcustomerindex = " & lcustindex & " and fldkey = ?;"
                    Dim delcmd As New ADODB.Command
                    delcmd.ActiveConnection = dbconn
                    delcmd.CommandText = queryStr
                    delcmd.Parameters.Append(KeyParameter(delcmd, "fldkey", number))
                    delcmd.Execute()

                    mysql.addErrTransaction(dbconn, "DELETE KEY => frmemployees.addkey", queryStr)
                    ' Marking the card free lets the code below add it to the current contact.
                    Exists = False
                End If
            End If
            mysql.Close(dbconn)

            If Not Exists Then
                Dim vandaag As DateTime = Now
                Dim mnd As Integer = cEnddate.Month
                ' End time is 13:00 when the reservation ends in July or August, and 18:00
                ' otherwise. For example, an August end date gives 13:00 and a March end date
                ' gives 18:00.
                If mnd = 7 Or mnd = 8 Then
                    EndTime = "13:00:00"

                Else
                    EndTime = "18:00:00"

                End If
                Dim lenddatum As String = Format(cEnddate, "yyyy-MM-dd") & " " & EndTime

                Dim nd As DateTime = Date.Parse(lenddatum)
                ' The card is added only if the current time is before the reservation's end date
                ' at that end time. Otherwise a warning is shown and the grid is not changed.
                If vandaag < nd Then

                    vsCards.SuspendLayout()
                    vsCards.Rows.Count = vsCards.Rows.Count + 1
                    Dim nr As Integer = vsCards.Rows.Count - 1
                    vsCards(nr, "number") = number
                    vsCards(nr, "valid") = True
                    vsCards(nr, "from") = Now
                    ' The new card is valid from now until the reservation end date at the chosen
                    ' end time.
                    vsCards(nr, "till") = cEnddate & " " & EndTime
                    vsCards.ResumeLayout()
                Else
                    MsgBox("Begindatum (" & vandaag & ") moet kleiner zijn dan einddatum (" & nd & ")" & vbLf & "De kaart (" & number & ") kan niet toegevoegd worden.", MsgBoxStyle.Exclamation, "WAARSCHUWING")

                End If
            End If

        Else
            MsgBox("De kaart werd al toegevoegd aan deze klant.", MsgBoxStyle.Information, "WAARSCHUWING")

        End If

    End Sub

    Private Function HasCards() As Boolean
        Dim result As Boolean = False

        If vsCards.Rows.Count > 0 Then
            result = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' Stops at the first checked profile. An empty list gives False.
    ''' </summary>
    Private Function HasAccessProfiles() As Boolean
        Dim Result As Boolean = False
        Dim i As Integer

        For i = 0 To lstAccessProfiles.Items.Count - 1
            If lstAccessProfiles.GetItemChecked(i) Then
                Result = True
                Exit For
            End If
        Next

        Return Result
    End Function

    ''' <summary>
    ''' Clicking a contact returns focus to txtAdd, so the next scan is read there. The other
    ''' GotFocus, ItemCheck and MouseLeave handlers below do the same.
    ''' </summary>
    Private Sub vsCustomer_Click(sender As Object, e As EventArgs) Handles vsCustomer.Click
        txtAdd.Focus()
    End Sub

    Private Sub btAdd_GotFocus(sender As Object, e As EventArgs)
        txtAdd.Focus()
    End Sub

    Private Sub ckhIgnoreAntiPassback_CheckedChanged(sender As Object, e As EventArgs) Handles ckhIgnoreAntiPassback.CheckedChanged
        txtAdd.Focus()
    End Sub

    ''' <summary>
    ''' Removes the card only from the grid. tblkeys and the door system change on the next
    ''' WriteCustomer, which runs on a contact change or on exit.
    ''' </summary>
    Private Sub btDeleteCard_Click(sender As Object, e As EventArgs) Handles btDeleteCard.Click
        If vsCards.Row > 0 Then
            vsCards.Rows.Remove(vsCards.Row)
        End If
    End Sub

    Private Sub btDeleteCard_GotFocus(sender As Object, e As EventArgs) Handles btDeleteCard.GotFocus
        txtAdd.Focus()
    End Sub

    Private Sub lstAccessProfiles_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lstAccessProfiles.ItemCheck
        txtAdd.Focus()
    End Sub

    Private Sub lstAccessProfiles_MouseLeave(sender As Object, e As EventArgs) Handles lstAccessProfiles.MouseLeave
        txtAdd.Focus()
    End Sub
    Private Sub chkActive_GotFocus(sender As Object, e As EventArgs) Handles chkActive.GotFocus
        txtAdd.Focus()
    End Sub

    Private Sub vsCards_MouseLeave(sender As Object, e As EventArgs) Handles vsCards.MouseLeave
        txtAdd.Focus()
    End Sub

    Private Sub btDeleteAll_Click(sender As Object, e As EventArgs) Handles btDeleteAll.Click
        Try
            ' The second button, No, is the default, so pressing Enter does not delete anything.
            If MessageBox.Show("Alle kaarten en toegangsprofielen verwijderen?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                If vsCustomer.Rows.Count > 1 Then
                    ' Resets the profiles to the defaults and empties the card grid before every
                    ' contact is removed.
                    ClearAccessProfiles()
                    vsCards.Rows.Count = 1
                    Dim i As Integer
                    Dim lcustomer As String
                    Dim lcustomerid As Long = 0

                    ' For each contact row, rallalor.exe is run with "d" and that contact's
                    ' number, with a wait of up to five seconds per contact.
                    For i = 1 To vsCustomer.Rows.Count - 1
                        lcustomer = clGlobal.Database.Substring(0, 7) & "-" & vsCustomer(i, "fldcode")
                        lcustomer = lcustomer.Substring(0, 20)
                        ' The customer id is taken from the first contact whose number splits into
                        ' at least two pieces at "-". Every contact here belongs to the same
                        ' customer.
                        If lcustomerid = 0 Then
                            Dim nm() As String = Split(lcustomer, ".")
                            Dim hlp() As String = Split(nm(0), "-")

                            If hlp.Length > 1 Then
                                lcustomerid = hlp(1)
                            End If
                        End If
                        Dim myprocess As Process = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "d" & lcustomer)
                        myprocess.WaitForExit(5000)
                    Next

                    If lcustomerid > 0 Then
                        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                        ' Deletes every key of the customer in one statement, covering all contact
                        ' indexes.
                        Dim query As String = "delete from tblkeys where fldcustomerid = " & lcustomerid & ";"

                        dbconn.Execute(query)

                        mysql.addErrTransaction(dbconn, "DELETE KEY => frmemployees.btdeleteall", query)
                        mysql.Close(dbconn)
                    End If

                    ' Closes without calling WriteCustomer, unlike btExit.
                    Me.Close()

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled first, so each time the timer is enabled the load runs only once.
        Timer1.Enabled = False
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rowidx As Integer
        Dim customerid As Long
        Dim vsquery As String
        Dim vs As ADODB.Recordset
        Dim ex As Exception
        Try

            Me.Text = cm.getReservationDescription(dbconn, cReservationid, True)
            customerid = cm.CustomerFromReservation(dbconn, cReservationid)

            vsquery = "select fldindex,fldname,fldfirstname1 from tblcustomercontacts where fldcustomerid = " & customerid & " order by fldindex;"
            vs = New ADODB.Recordset
            vsCustomer.SuspendLayout()
            vs.Open(vsquery, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so the grid gets one row per contact plus one.
            vsCustomer.Rows.Count = vs.RecordCount + 1
            rowidx = 0
            Do While Not vs.EOF
                rowidx += 1
                vsCustomer(rowidx, "fldname") = vs.Fields("fldname").Value
                vsCustomer(rowidx, "fldfirstname") = vs.Fields("fldfirstname1").Value
                vsCustomer(rowidx, "fldindex") = vs.Fields("fldindex").Value
                ' fldcode holds the search code built from the customer id and the contact's
                ' fldindex. The contact number used by readCustomer and WriteCustomer is derived
                ' from it.
                vsCustomer(rowidx, "fldcode") = telnorex.CreateCustomerSearch(customerid, vs.Fields("fldindex").Value)
                vs.MoveNext()
            Loop
            vs.Close()
            GetAccessProfiles(dbconn)
        Catch ex
            MsgBox(ex.Message)
        Finally
            vsCustomer.ResumeLayout()
        End Try

        ' Row 0 is selected while loading is still True, so this change neither reads nor writes a
        ' contact.
        vsCustomer.Row = 0

        mysql.Close(dbconn)
        ' From here on the row-change handlers are active.
        loading = False

        If vsCustomer.Rows.Count > 1 Then
            ' Selecting row 1 now runs AfterRowColChange, which reads the first contact. The old
            ' range is the header row, so nothing is written.
            vsCustomer.Row = 1
        End If
        txtAdd.Focus()

        dataloaded = True
    End Sub

    Public Sub loadData()

    End Sub


    ''' <summary>
    ''' Keeps each card's till date and sets its time to 18:00. The change is saved only when the
    ''' contact is written.
    ''' </summary>
    Private Sub btLateArrival_Click(sender As Object, e As EventArgs) Handles btLateArrival.Click
        'REM Alle lijnen op 18u00
        If vsCards.Rows.Count > 1 Then
            Dim tijd As DateTime
            Dim enddate As DateTime
            For i = 1 To vsCards.Rows.Count - 1
                enddate = vsCards(i, "till")
                tijd = enddate.Date & " 18:00:00"
                vsCards(i, "till") = tijd
            Next i
        End If
    End Sub

    Private Sub btLateArrival_GotFocus(sender As Object, e As EventArgs) Handles btLateArrival.GotFocus
        txtAdd.Focus()
    End Sub
    Private Sub btnormaltime_GotFocus(sender As Object, e As EventArgs) Handles btnormaltime.GotFocus
        txtAdd.Focus()
    End Sub
    ''' <summary>
    ''' Keeps each card's till date and sets its time to 13:00. As with the late-arrival button, the
    ''' change is saved only on the next write.
    ''' </summary>
    Private Sub btnormaltime_Click(sender As Object, e As EventArgs) Handles btnormaltime.Click
        'REM Alle lijnen op 13u00
        If vsCards.Rows.Count > 1 Then
            Dim tijd As DateTime
            Dim enddate As DateTime
            For i = 1 To vsCards.Rows.Count - 1
                enddate = vsCards(i, "till")
                tijd = enddate.Date & " 13:00:00"
                vsCards(i, "till") = tijd

            Next i
        End If
    End Sub

    Private Sub btNewEndDate_Click(sender As Object, e As EventArgs) Handles btNewEndDate.Click
        setNewEnddate()
    End Sub
    ''' <summary>
    ''' Replaces every card's till with the reservation end date. The time follows the same rule as
    ''' AddKey: 13:00 in July or August, 18:00 otherwise.
    ''' </summary>
    Public Sub setNewEnddate()
        If vsCards.Rows.Count > 1 Then
            Dim tijd As DateTime
            Dim tijdstr As String
            Dim enddate As DateTime
            Dim mnd As Integer
            For i = 1 To vsCards.Rows.Count - 1
                enddate = vsCards(i, "till")
                mnd = cEnddate.Month
                tijdstr = "18:00:00"
                If mnd = 7 Or mnd = 8 Then
                    tijdstr = "13:00:00"

                End If
                tijd = cEnddate & " " & tijdstr
                vsCards(i, "till") = tijd

            Next i
        End If
    End Sub

    Private Sub btNewEndDate_GotFocus(sender As Object, e As EventArgs) Handles btNewEndDate.GotFocus
        txtAdd.Focus()
    End Sub
End Class
