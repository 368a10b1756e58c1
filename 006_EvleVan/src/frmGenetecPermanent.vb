' Maintains the list of permanent customers, the access groups each one gets and the keys linked
' to that customer, all stored in tblregister and tblkeys. On load, the group checklist is filled
' from the register and the customer list is filled; selecting a customer loads his group mask and
' keys into the checklist and the grid vs. Saving writes the checked groups as one summed mask,
' re-links the grid's keys to the customer, and writes a status row. Removing a customer deletes
' his permanent row and writes a status row whose end date is today. Each handler opens and closes
' its own connection.
Imports JalveRix
Imports JalveRix.clsLibrary
Public Class frmGenetecPermanent
    Private mysql As New clMySQL
    Private cm As New clCommon

    ' An access group as frmGenetec stores it in tblregister (section genetec_group, value
    ' "id;description;guid;default").
    Private Class GenetecGroup
        Private parts() As String
        Public Sub New(ByVal value As String)
            ' Everything between the first part and the last two parts is description, so a
            ' description may itself contain semicolons: "4;Door;A;g1;1" gives id 4, description
            ' "Door;A", guid "g1" and default True.
            parts = value.Split(";"c)
        End Sub
        Public Function getID() As Long
            Return CLng(parts(0))
        End Function
        Public Function getDescription() As String
            Return String.Join(";", parts, 1, parts.Length - 3)
        End Function
        Public Function getGUID() As String
            Return parts(parts.Length - 2)
        End Function
        Public Function getDefault() As Boolean
            Return parts(parts.Length - 1) = "1"
        End Function
    End Class

    ''' <summary>
    ''' Reads every stored group in fldkey order on its own connection; the checklist on load gets
    ''' its items in this order, and the rights code relies on item positions matching that list.
    ''' </summary>
    Private Function GenetecGroups() As List(Of GenetecGroup)
        Dim groups As New List(Of GenetecGroup)
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        rs.Open("select fldvalue from tblregister where fldterminal = 0 and fldsection = 'genetec_group' order by fldkey;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            groups.Add(New GenetecGroup(rs.Fields("fldvalue").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.Close(dbconn)
        Return groups
    End Function

    ' The groups a customer gets when none are stored for him: the default groups' ids together.
    Private Function GenetecDefaultGroups() As Integer
        For Each g In GenetecGroups()
            If g.getDefault Then GenetecDefaultGroups = GenetecDefaultGroups Or g.getID
        Next
    End Function

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    Private Sub save()

    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Call save()
        Me.Close()
    End Sub

    Private Sub frmGenetecPermanent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The extra columns stay visible only when setting 252 is on and 363 is off, in which case
        ' the form is set to width 500; in every other case they are hidden.
        If (clGlobal.ST1(252)) Then
            If Not clGlobal.ST1(363) Then
                Me.Width = 500
            Else
                vs.Cols("extra1").Visible = False
                vs.Cols("extra2").Visible = False
                vs.Cols("extra3").Visible = False
            End If
        Else
            vs.Cols("extra1").Visible = False
            vs.Cols("extra2").Visible = False
            vs.Cols("extra3").Visible = False
        End If
        ' The type and guid columns are shown in every case, regardless of the settings above.
        vs.Cols("fldtype").Visible = True
        vs.Cols("fldguid").Visible = True

        For Each g In GenetecGroups()
            ' Each group starts checked when it is marked as default; selecting a customer below
            ' overwrites these checks.
            lstGenetecAccessGroups.Items.Add(New lstItem(g.getID(), g.getDescription(), g.getGUID(), 0), g.getDefault)
        Next
        Call loadPermanentcustomers()
        ' Setting the index raises SelectedIndexChanged, which loads the first customer's groups
        ' and keys.
        If lstcustomers.Items.Count > 0 Then
            lstcustomers.SelectedIndex = 0
        End If

    End Sub

    Private Sub loadPermanentcustomers()
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            Dim strsql As String
            strsql = "SELECT tblregister.fldvalue, " _
                        & "tblregister.fldkey, " _
                        & "tblcustomercontacts.fldname, " _
                        & "tblcustomercontacts.fldfirstname1 " _
                        & "FROM tblregister " _
                        & "LEFT JOIN tblcustomercontacts " _
                        & "  ON tblregister.fldkey = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 " _
                        & "  WHERE tblregister.fldterminal = 0 AND tblregister.fldsection = 'genetec_permanent_customer';"

            Dim rs As New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF
                lstcustomers.Items.Add(New lstItem(CStr(rs.Fields("fldkey").Value), Trim(CStr(rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value)), rs.Fields("fldvalue").Value, 0))
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's open connection and does not close it.
    ''' </summary>
    Private Sub loadpermanentCustomer(ByVal dbconn As ADODB.Connection, ByVal item As lstItem)
        Try
            Dim iRight As Integer = 0
            ' The default-group mask applies unless a mask is stored for the customer under the
            ' key "<id>.0".
            iRight = GenetecDefaultGroups()
            Dim strsql As String
            strsql = "select fldvalue from tblregister where fldterminal = 0 and fldsection = 'genetec_customer_group' and fldkey = '" & item.GetID & ".0';"
            Dim rs As New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockBatchOptimistic)

            If Not rs.EOF Then
                iRight = CInt(rs.Fields("fldvalue").Value)
            End If
            rs.Close()
            Dim t As Integer
            Dim bRight As Boolean
            Dim tt As lstItem
            For t = 0 To lstGenetecAccessGroups.Items.Count - 1
                tt = lstGenetecAccessGroups.Items(t)
                ' A group is checked when its id's bits are in the mask: mask 5 with group ids 1,
                ' 2 and 4 checks 1 and 4 and unchecks 2.
                bRight = (iRight And tt.GetID)
                lstGenetecAccessGroups.SetItemChecked(t, bRight)
            Next

            ' Drawing and the add-new row are switched off while rows are filled; the Finally
            ' block turns both back on even when loading fails.
            vs.Redraw = False
            vs.AllowAddNew = False
            strsql = "SELECT * from tblkeys where fldcustomerid = " _
                                            & item.GetID & " ORDER BY fldindex; "
            rs = New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so each key gets grid row 1, 2 and so on, in fldindex order;
            ' column 1 holds the key value.
            vs.Rows.Count = rs.RecordCount + 1
            Dim t_index As Integer

            t_index = 1
            Do While Not rs.EOF()
                vs(t_index, 1) = rs.Fields("fldkey").Value
                vs(t_index, "extra1") = rs.Fields("fldextra1").Value
                vs(t_index, "extra2") = rs.Fields("fldextra2").Value
                vs(t_index, "extra3") = rs.Fields("fldextra3").Value
                vs(t_index, "fldmaster") = rs.Fields("fldmaster").Value
                ' The stored number is shown as its type name; SetKeyType turns unknown numbers
                ' into "Algemeen".
                vs(t_index, "fldtype") = SetKeyType(CInt(rs.Fields("fldtype").Value))
                vs(t_index, "fldguid") = rs.Fields("fldguid").Value
                t_index = t_index + 1
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AllowAddNew = True
            vs.Redraw = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.ToString)
        Finally
            vs.AllowAddNew = True
            vs.Redraw = True
        End Try
    End Sub

    Private Sub SavePermanentCustomer()
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            Dim li As lstItem
            li = lstcustomers.SelectedItem
            Dim customerrights As Integer = 0
            Dim strSQL As String
            Dim t_index As Integer

            ' Checked group ids are added into one mask, so checked ids 1 and 4 give 5; this is
            ' the value loadpermanentCustomer reads back.
            For t = 0 To lstGenetecAccessGroups.Items.Count - 1
                If lstGenetecAccessGroups.GetItemChecked(t) Then
                    Dim tt As lstItem
                    tt = lstGenetecAccessGroups.Items(t)
                    customerrights = customerrights + tt.GetID
                End If
            Next

            strSQL = "insert into tblregister (fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec_customer_group','" & li.GetID & ".0','" & customerrights & "') ON DUPLICATE KEY UPDATE fldvalue=values(fldvalue);"
            dbconn.Execute(strSQL)
            ' The permanent-customer row stores the time of the last save as its value.
            strSQL = "insert into tblregister(fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec_permanent_customer'," & li.GetID & ",now()) on duplicate key update fldvalue=values(fldvalue);"
            dbconn.Execute(strSQL)
            ToolStrip1.Focus()
            ' Every key of this customer is first detached (customer 0); the rows below link back
            ' only the keys still in the grid.
            strSQL = "update tblkeys set fldcustomerid = 0 where fldcustomerid = " & li.GetID & ";"
            dbconn.Execute(strSQL)
            ' The last grid row is the add-new row, so it is left out.
            For t_index = 1 To vs.Rows.Count - 2
                Dim key As String
                key = vs(t_index, 1)
                If IsNothing(key) Then key = ""
                ' Separators and spaces are removed and the key is upper-cased: "ab-12 3.4"
                ' becomes "AB1234". Only keys longer than four characters are saved.
                key = key.Replace("-", "").Replace("/", "").Replace("\", "").Replace(" ", "").Replace(",", "").Replace(".", "")
                key = key.ToUpper
                If key <> "" And key <> "-" And key.Length > 4 Then
                    strSQL = "INSERT INTO tblkeys (fldcustomerid,fldindex,fldkey,fldextra1,fldextra2,fldextra3,fldmaster,fldtype) VALUES "

                    Dim désigniation As String
                    désigniation = vs(t_index, "extra1")
                    If désigniation = Nothing Then désigniation = ""
                    Dim extra2 As String
                    extra2 = vs(t_index, "extra2")
                    If extra2 = Nothing Then extra2 = ""
                    Dim extra3 As String
                    extra3 = vs(t_index, "extra3")
                    If extra3 = Nothing Then extra3 = ""
                    Dim master As String
                    master = IIf(vs(t_index, "fldmaster") = True, "1", "0")
                    Dim Ktype As String
                    Ktype = vs(t_index, "fldtype")
                    ' fldindex is the grid row number. Quotes are escaped in the key, and
                    ' backslashes and quotes in the extra fields. The type name is stored as its
                    ' number; fldguid is not written.
                    strSQL = strSQL & "(" & li.GetID & "," & t_index & ",'" & key.Replace("'", "\'") & "','" + désigniation.Replace("\", "\\").Replace("'", "\'") & "','" + extra2.Replace("\", "\\").Replace("'", "\'") & "','" + extra3.Replace("\", "\\").Replace("'", "\'") & "','" & master & "','" & GetKeyType(Ktype)
                    strSQL = strSQL & "')"
                    ' When the key already exists, the row is moved to this customer and
                    ' overwritten with the grid values.
                    strSQL = strSQL & " On DUPLICATE KEY UPDATE fldkey=values(fldkey),fldcustomerid=VALUES(fldcustomerid),fldindex = VALUES(fldindex),fldextra1 = VALUES(fldextra1),fldextra2 = VALUES(fldextra2),fldextra3 = VALUES(fldextra3),fldmaster = VALUES(fldmaster),fldtype = VALUES(fldtype);"
                    dbconn.Execute(strSQL)


                End If
            Next
            Dim status As String
            ' The status row holds today, yesterday, a fixed far end date, the customer id and
            ' three flags, all 0 here.
            status = Format(Now, "yyyy-MM-dd") & ";" _
                                & Format(Now.AddDays(-1), "yyyy-MM-dd") & ";" _
                                & "2040-12-31;" _
                                & CStr(li.GetID) & ";0;0;0"
            strSQL = "insert into tblregister(fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec_customer_permanent','" & CStr(li.GetID) & ".0','" & status & "') on duplicate key update fldvalue=values(fldvalue);"
            dbconn.Execute(strSQL)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        Finally
            ' The connection is closed only when open succeeded, whether or not the save failed.
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    ' Kinds of key in tblkeys.fldtype (0 is an ordinary card, as the CAT programs read it).
    Private Enum KeyType
        Algemeen = 0
        badge = 1
        pincode = 2
        nummerplaat = 3
        Andere = 4
    End Enum

    ''' <summary>
    ''' Maps a type name from the grid to its number; any other text, or none, gives 0, the same
    ''' value as Algemeen.
    ''' </summary>
    Private Function GetKeyType(ByVal lString As String) As clGlobal.enDefaultValue
        GetKeyType = 0
        Try
            If lString = "Algemeen" Then
                GetKeyType = KeyType.Algemeen
            ElseIf lString = "Badge" Then
                GetKeyType = KeyType.badge
            ElseIf lString = "Pincode" Then
                GetKeyType = KeyType.pincode
            ElseIf lString = "Nummerplaat" Then
                GetKeyType = KeyType.nummerplaat
            ElseIf lString = "Andere" Then
                GetKeyType = KeyType.Andere
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverse of GetKeyType for the names listed here, so a saved type reloads as the same name.
    ''' </summary>
    Private Function SetKeyType(ByVal value As clGlobal.enDefaultValue) As String
        SetKeyType = "Algemeen"
        Try
            Select Case value
                Case KeyType.Algemeen
                    SetKeyType = "Algemeen"
                Case KeyType.badge
                    SetKeyType = "Badge"
                Case KeyType.pincode
                    SetKeyType = "Pincode"
                Case KeyType.nummerplaat
                    SetKeyType = "Nummerplaat"
                Case KeyType.Andere
                    SetKeyType = "Andere"
            End Select
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Function

    Private Sub lstcustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcustomers.SelectedIndexChanged
        ' A selection of -1 (nothing selected) loads nothing; otherwise a connection is opened
        ' only for this load.
        If lstcustomers.SelectedIndex > -1 Then
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Call loadpermanentCustomer(dbconn, lstcustomers.SelectedItem())
            mysql.Close(dbconn)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim CustomerID As Long
            ' A customer already in the list is not added twice.
            CustomerID = cm.GetCustomerID(clGlobal.enCustomerType.Common, "")
            Dim found As Boolean = False
            For Each li As lstItem In lstcustomers.Items
                If li.GetID = CustomerID Then
                    found = True
                    Exit For
                End If
            Next
            If found = False Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim strSQL As String
                strSQL = "select trim(concat(fldname,' ',fldfirstname1)) as cname from tblcustomercontacts where fldcustomerid = " & CustomerID & " and fldindex = 0;"
                Dim rs As New ADODB.Recordset
                rs.Open(strSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' The customer is added only when he has a contact row at index 0. Selecting him
                ' loads his stored groups or the defaults and his keys, but nothing is stored
                ' until the save button is used.
                If Not rs.EOF Then
                    lstcustomers.Items.Add(New lstItem(CustomerID, CStr(rs.Fields("cname").Value), "", 0))
                    lstcustomers.SelectedIndex = lstcustomers.Items.Count - 1
                End If
                rs.Close()
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' No is the default button, so Enter does not remove the registration.
        If MessageBox.Show("Permanente registratie verwijderen?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim li As lstItem = lstcustomers.SelectedItem
            If li Is Nothing Then Exit Sub
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim strSQL As String
            ' Only the permanent-customer row is deleted; the group mask and the key rows stay in
            ' the database.
            strSQL = "delete from tblregister where fldterminal = 0 and fldsection = 'genetec_permanent_customer' and fldkey =" & li.GetID & ";"
            dbconn.Execute(strSQL)
            Dim status As String
            ' Unlike the save, the end date is today and the second-to-last flag is 1.
            status = Format(Now, "yyyy-MM-dd") & ";" _
                               & Format(Now.AddDays(-1), "yyyy-MM-dd") & ";" _
                               & Format(Now, "yyyy-MM-dd") & ";" _
                               & CStr(li.GetID) & ";0;1;0"
            strSQL = "insert into tblregister(fldterminal,fldsection,fldkey,fldvalue)values(0,'genetec_customer_permanent','" & CStr(li.GetID) & ".0','" & status & "') on duplicate key update fldvalue=values(fldvalue);"
            dbconn.Execute(strSQL)
            mysql.Close(dbconn)
            lstcustomers.Items.Remove(li)
            ' Only the header row remains, so the grid no longer shows the removed customer's
            ' keys.
            vs.Rows.Count = 1
        End If
    End Sub

    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Call SavePermanentCustomer()
    End Sub
End Class
