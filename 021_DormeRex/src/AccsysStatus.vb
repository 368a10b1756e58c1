' Edits one client's per-zone access settings in a Jet database file whose path is
' clGlobal.ST3(137), and reads customer and reservation details through an ADODB connection
' obtained from clMySQL. Loadform has to run before any event handler, because they all use the
' OleDb connection con that it opens, which stays open until FormClosing. Choosing a zone reloads
' that zone's access levels, antipassback value and neutral flag. Ticking a level turns btExport
' red, and pressing it rewrites the levels and the neutral row for the chosen zone, then turns it
' grey again.
Imports System.Data.OleDb
Imports JalveRix
Public Class AccsysStatus
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Client id used in every query; while it is 0, cbantipassback_SelectedIndexChanged writes
    ''' nothing.
    ''' </summary>
    Public intClientnumber As Long = 0
    Public intReservation As Long = 0
    Public intVisitorindex As Byte
    ''' <summary>
    ''' Set to True only in the reservation branch of Loadform, so only that branch stops a later
    ''' Loadform call from reloading the lists.
    ''' </summary>
    Dim boLoaded As Boolean
    Private strRegister As String = ""
    ''' <summary>
    ''' True while code, not the user, sets cbantipassback.SelectedIndex, so that its change handler
    ''' does not write the value straight back to tblantipassback.
    ''' </summary>
    Private boAutochangeAntipassback As Boolean = False
    ''' <summary>
    ''' True while lstAccesLevel is being refilled, so clicks raised meanwhile do not mark the
    ''' export button as pending.
    ''' </summary>
    Private boLoadAccess As Boolean = False
    Dim provider As String = "PROVIDER=Microsoft.Jet.OLEDB.4.0;"
    ''' <summary>
    ''' Built when the form is created, from the same path that Loadform checks for existence.
    ''' </summary>
    Dim dbsource As String = "Data Source = " & clGlobal.ST3(137)
    Dim mysql As New clMySQL
    Dim CM As New clCommon
    ''' <summary>
    ''' Single connection shared by every method; it is opened in Loadform and closed in
    ''' AccsysStatus_FormClosing.
    ''' </summary>
    Dim con As New OleDbConnection
    Dim boLoading As Boolean = False

    Private Sub cbantipassback_DropDown(sender As System.Object, e As System.EventArgs) Handles cbantipassback.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbantipassback_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbantipassback.SelectedIndexChanged
        If intClientnumber > 0 And cbantipassback.SelectedIndex > -1 Then
            ' Skips changes made by LoadAntiPassBack or by cboZones_SelectedIndexChanged, and does
            ' nothing when no zone is chosen.
            If boAutochangeAntipassback = False And IsNothing(cboZones.SelectedItem) = False Then
                Dim clickedItem As clsLibrary.lstItem = CType(cboZones.SelectedItem, clsLibrary.lstItem)
                ' Checks whether this client and zone already have a row, to decide between update
                ' and insert; the combo index is stored as is, so "Geen antipassback" becomes 0
                ' and the item "3" becomes 3.
                Dim strrecord As String = "select * from tblantipassback where fldclient = " & intClientnumber & " and fldzoneid = " & clickedItem.GetID & ";"
                Dim command As New OleDbCommand(strrecord, con)
                Dim reader As OleDbDataReader = command.ExecuteReader()
                Dim straction As String = ""
                If reader.Read = True Then
                    straction = "update tblantipassback set fldantipassback = " & cbantipassback.SelectedIndex & " where fldclient = " & intClientnumber & " and fldzoneid = " & clickedItem.GetID & ";"
                Else
                    straction = "insert into tblantipassback (fldclient,fldzoneid,fldantipassback)values(" & intClientnumber & "," & clickedItem.GetID & "," & cbantipassback.SelectedIndex & ");"
                End If
                ' The reader must be closed before the next command runs on the same connection.
                reader.Close()
                Dim newLog As Long = 0
                command = New OleDbCommand(straction, con)
                newLog = command.ExecuteNonQuery()
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        Dim clickedItem As clsLibrary.lstItem = CType(cboZones.SelectedItem, clsLibrary.lstItem)
        If IsNothing(clickedItem) = False Then
            ' Access levels are saved first, then the neutral flag is inserted or updated for the
            ' same client and zone.
            SaveClientAccess(intClientnumber, CByte(clickedItem.GetID))
            Dim strrecord As String = "select * from tblneutraal where fldclient = " & intClientnumber & " and fldzone = " & clickedItem.GetID & ";"
            Dim command As New OleDbCommand(strrecord, con)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim straction As String = ""
            If reader.Read = True Then
                ' The checkbox is stored as 1 when checked and 0 when not, whether the row is
                ' updated or newly inserted.
                If chkNeutral.Checked = True Then
                    straction = "update tblneutraal set fldneutraal = 1 where fldclient = " & intClientnumber & " and fldzone = " & clickedItem.GetID & ";"
                Else
                    straction = "update tblneutraal set fldneutraal = 0 where fldclient = " & intClientnumber & " and fldzone = " & clickedItem.GetID & ";"
                End If
            Else
                If chkNeutral.Checked = True Then
                    straction = "insert into tblneutraal (fldclient,fldzone,fldneutraal)values(" & intClientnumber & "," & clickedItem.GetID & ",1);"
                Else
                    straction = "insert into tblneutraal (fldclient,fldzone,fldneutraal)values(" & intClientnumber & "," & clickedItem.GetID & ",0);"
                End If
            End If
            reader.Close()
            Dim newLog As Long = 0
            command = New OleDbCommand(straction, con)
            newLog = command.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the client's access rows for one zone by deleting them all and inserting one row
    ''' per ticked level; with nothing ticked, the zone is left with no rows. loczone is a Byte, so
    ''' the caller's CByte limits zone ids to 0 through 255.
    ''' </summary>
    Private Sub SaveClientAccess(ByVal intclient As Long, ByVal loczone As Byte)
        Dim intRuncount As Integer = 0
        Dim strAction As String = "delete from tblclientaccess where fldclient = " & intclient & " and fldzones = " & loczone & ";"
        Dim newLog As Long = 0
        Dim command As New OleDbCommand(strAction, con)
        newLog = command.ExecuteNonQuery()
        For intRuncount = 0 To lstAccesLevel.Items.Count - 1
            If lstAccesLevel.GetItemChecked(intRuncount) = True Then
                Dim clickedItem As clsLibrary.lstItem = CType(lstAccesLevel.Items(intRuncount), clsLibrary.lstItem)
                strAction = "insert into tblclientaccess (fldclient,fldniveau,fldzones)values(" & intclient & "," & clickedItem.GetID & "," & loczone & ");"
                command = New OleDbCommand(strAction, con)
                newLog = command.ExecuteNonQuery()
            End If
        Next
        ' Grey means the shown levels now match the database.
        btExport.BackColor = Color.Gray
    End Sub

    Private Sub AccsysStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        con.Close()
    End Sub

    Private Sub AccsysStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts grey because nothing is pending yet.
        btExport.BackColor = Color.Gray
    End Sub

    Public Sub Loadform(Optional ByVal Customer As Long = 0, Optional ByVal lReservationid As Long = 0)
        ' Without the database file, nothing is loaded and only an error box is shown.
        If My.Computer.FileSystem.FileExists(clGlobal.ST3(137)) Then
            intClientnumber = Customer
            intReservation = lReservationid
            con.ConnectionString = provider & dbsource
            con.Open()
            ' Both dates default to today; vandag is later replaced by the reservation end date
            ' when a reservation row is found.
            Dim today As Date = Now().Date
            Dim vandag As Date = Now().Date
            If boLoaded = False Then
                Dim myconnection As ADODB.Connection = mysql.open("", "", "", "", True)
                LoadAntiPassBack()
                LoadZones()
                btExport.Enabled = False
                txtCustomer.Text = CM.GetCustomerName(myconnection, intClientnumber)
                ' Without a reservation, the existing keys are only displayed, and exporting and
                ' the neutral flag are disabled.
                If intReservation = 0 Then
                    txtReservation.Text = "----"
                    Loadkeys(intClientnumber)
                    btExport.Enabled = False
                    chkNeutral.Enabled = False
                Else
                    txtReservation.Text = CM.getReservationDescription(myconnection, intReservation, False)
                    Dim strrecord As String = "select fldbegindate,fldenddate from tblreservation where fldreservationid = " & intReservation & ";"
                    Dim rec As New ADODB.Recordset
                    rec.Open(strrecord, myconnection, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    If rec.EOF = False Then
                        ' Clears all of this client's key rows in the Access file before they are
                        ' rebuilt from the reservation.
                        Dim strAction As String = "delete * from tblkeys where fldclient = " & intClientnumber & ";"
                        Dim newLog As Long = 0
                        Dim command As New OleDbCommand(strAction, con)
                        newLog = command.ExecuteNonQuery()
                        today = Now().Date
                        vandag = CDate(rec.Fields("fldenddate").Value)
                        ' Keys come from the ADODB database, where the client is matched on
                        ' fldcustomerid, in fldindex order.
                        strrecord = "select fldkey from tblkeys where fldcustomerid = " & intClientnumber & " ORDER BY fldindex;"
                        Dim rec2 As New ADODB.Recordset
                        rec2.Open(strrecord, myconnection, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                        If rec2.EOF = False Then
                            ' Row 0 of vskey is the header, so three keys give four rows, with the
                            ' keys in rows 1 to 3.
                            vskey.Rows.Count = rec2.RecordCount + 1
                            Dim introw As Integer = 1
                            Do While rec2.EOF = False
                                vskey(introw, 0) = rec2.Fields("fldkey").Value
                                vskey(introw, 1) = today
                                vskey(introw, 2) = vandag
                                introw += 1
                                ' Removes the converted code from any owner first, so after the
                                ' insert the key belongs only to this client.
                                strAction = "delete * from tblkeys where fldkey = ?;"
                                command = New OleDbCommand(strAction, con)
                                command.Parameters.AddWithValue("@fldkey", fctconvertCardCode(rec2.Fields("fldkey").Value))
                                newLog = command.ExecuteNonQuery()
                                ' Each key is stored with flduse 1, fldcontinue 0 and fldlimit -1,
                                ' valid from today until the reservation end date; dates are
                                ' written as dd/MM/yyyy text, so day 5 of month 3 becomes '05/03/'
                                ' followed by the four-digit year.
                                strAction = "insert into tblkeys (fldclient,fldkey,flduse,fldcontinue,flddagin,flddagout,fldlimit)values(" & intClientnumber & ",?,1,0,'" & Format(today, "dd/MM/yyyy") & "','" & Format(vandag, "dd/MM/yyyy") & "',-1);"
                                command = New OleDbCommand(strAction, con)
                                command.Parameters.AddWithValue("@fldkey", fctconvertCardCode(rec2.Fields("fldkey").Value))
                                newLog = command.ExecuteNonQuery()

                                rec2.MoveNext()
                            Loop
                            btExport.Visible = True
                            btExport.Enabled = True
                        Else
                            ' No keys are linked to the customer, so the export button stays
                            ' disabled.
                            MsgBox("Gelieve eerst de sleutel/kaart te koppelen aan de kant", MsgBoxStyle.Information, "Export")
                        End If
                        rec2.Close()
                    End If
                    ' Selecting the first zone fires cboZones_SelectedIndexChanged, which loads
                    ' that zone's levels and settings.
                    If cboZones.Items.Count > 0 Then
                        cboZones.SelectedIndex = 0
                    End If
                    boLoaded = True
                End If
                mysql.Close(myconnection)
            End If
        Else
            MsgBox("Geen database ingegeven", MsgBoxStyle.Critical, "ERROR")
        End If
    End Sub

    Private Sub LoadAntiPassBack()
        ' The guard keeps the SelectedIndex reset below from reaching tblantipassback; the index
        ' of each item equals the value stored, 0 for none and 1 to 5 otherwise.
        boAutochangeAntipassback = True
        cbantipassback.Items.Clear()
        cbantipassback.Items.Add("Geen antipassback")
        cbantipassback.Items.Add("1")
        cbantipassback.Items.Add("2")
        cbantipassback.Items.Add("3")
        cbantipassback.Items.Add("4")
        cbantipassback.Items.Add("5")
        cbantipassback.SelectedIndex = 0
        boAutochangeAntipassback = False
    End Sub

    Private Sub LoadZones()
        cboZones.Items.Clear()
        Dim strrecord As String = "SELECT fldzoneid,fldzonename from tblzones order by fldzonename;"
        Dim command As New OleDbCommand(strrecord, con)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read
            ' Zones are listed by name, each item built from the zone id and the zone name.
            cboZones.Items.Add(New clsLibrary.lstItem(reader(0), reader(1), "", 0))
        End While
        reader.Close()
    End Sub

    Public Function fctconvertCardCode(ByVal lCardnumber As String) As String
        ' The input is returned unchanged when tblcardcodes has no matching card number; a Nothing
        ' input is queried as an empty string.
        fctconvertCardCode = lCardnumber
        Dim strrecord As String = "select fldcardcode from tblcardcodes where fldcardnumber = ?;"
        Dim command As New OleDbCommand(strrecord, con)
        command.Parameters.AddWithValue("@fldcardnumber", If(lCardnumber, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        If reader.Read = True Then
            fctconvertCardCode = reader(0)
        End If
        reader.Close()
    End Function

    Public Function fctConvertCardNumber(ByVal lCardcode As String) As String
        ' Reverse of fctconvertCardCode: maps a stored code back to its card number, or returns
        ' the code itself when no mapping exists.
        fctConvertCardNumber = lCardcode
        Dim strrecord As String = "select fldcardnumber from tblcardcodes where fldcardcode = ?;"
        Dim command As New OleDbCommand(strrecord, con)
        command.Parameters.AddWithValue("@fldcardcode", If(lCardcode, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        If reader.Read = True Then
            fctConvertCardNumber = reader(0)
        End If
        reader.Close()
    End Function

    Private Sub cboZones_DropDown(sender As System.Object, e As System.EventArgs) Handles cboZones.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboZones_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboZones.SelectedIndexChanged
        If cboZones.SelectedIndex > -1 Then
            boLoading = True
            ' The level list is rebuilt for the new zone first, then each level is ticked when
            ' tblclientaccess has a row for this client, level and zone, using one query per
            ' level.
            LoadAccess()
            Dim strrecord As String = ""
            Dim clickedItem As clsLibrary.lstItem = CType(cboZones.SelectedItem, clsLibrary.lstItem)
            If lstAccesLevel.Items.Count > 0 Then
                For intRow As Integer = 0 To lstAccesLevel.Items.Count - 1
                    Dim clickedItemLoad As clsLibrary.lstItem = CType(lstAccesLevel.Items(intRow), clsLibrary.lstItem)
                    strrecord = "select fldniveau from tblclientaccess where fldclient = " & intClientnumber & " and fldniveau = " & clickedItemLoad.GetID & " and fldzones = " & clickedItem.GetID & ";"
                    Dim command1 As New OleDbCommand(strrecord, con)
                    Dim reader1 As OleDbDataReader = command1.ExecuteReader()
                    If reader1.Read Then
                        lstAccesLevel.SetItemChecked(intRow, True)
                    Else
                        lstAccesLevel.SetItemChecked(intRow, False)
                    End If
                    reader1.Close()
                Next
            End If
            lstAccesLevel.SelectedIndex = -1
            boLoadAccess = False
            boLoading = False

            ' Blocks the antipassback handler from saving while the value is loaded from the
            ' database.
            boAutochangeAntipassback = True
            strrecord = "select fldantipassback,fldmaxin from tblantipassback where fldclient = " & intClientnumber & " and fldzoneid = " & clickedItem.GetID & ";"
            Dim command As New OleDbCommand(strrecord, con)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            ' A client-specific row wins over the zone default.
            If reader.Read = True Then
                boAutochangeAntipassback = True
                cbantipassback.SelectedIndex = reader(0)
                boAutochangeAntipassback = False
            Else
                ' Without a client row, the zone's default antipassback and fldmaxin are copied
                ' into a new client row, so the next selection of this zone finds it directly.
                strrecord = "select fldantipassback, fldmaxin from tblzones where fldzoneid = " & clickedItem.GetID & ";"
                Dim command1 As New OleDbCommand(strrecord, con)
                Dim reader1 As OleDbDataReader = command1.ExecuteReader()
                If reader1.Read Then
                    strrecord = "insert into tblantipassback (fldclient,fldzoneid,fldantipassback,fldmaxin)values(" & intClientnumber & "," & clickedItem.GetID & "," & reader1(0) & "," & reader1(1) & ");"
                    Dim command3 As New OleDbCommand(strrecord, con)
                    Dim newLog As Long = 0
                    newLog = command3.ExecuteNonQuery()
                    cbantipassback.SelectedIndex = reader1(0)
                End If
                reader1.Close()
            End If
            reader.Close()
            boAutochangeAntipassback = False

            strrecord = "select fldneutraal from tblneutraal where fldclient = " & intClientnumber & " and fldzone = " & clickedItem.GetID & ";"
            Dim command2 As New OleDbCommand(strrecord, con)
            Dim reader2 As OleDbDataReader = command2.ExecuteReader()
            If reader2.Read = True Then
                ' fldneutraal is converted to Boolean; when there is no row, the box is cleared.
                chkNeutral.Checked = reader2(0)
            Else
                chkNeutral.Checked = False
            End If
            reader2.Close()
        End If
    End Sub

    Private Sub LoadAccess()
        If cboZones.SelectedIndex > -1 Then
            Dim clickedItem As clsLibrary.lstItem = CType(cboZones.SelectedItem, clsLibrary.lstItem)
            ' Raised while the list is cleared and refilled, and lowered again once the fill is
            ' done.
            boLoadAccess = True
            lstAccesLevel.Items.Clear()
            Dim strrecord As String = "select fldniveauname,fldniveau from tblaccesname where fldzones = " & clickedItem.GetID & " ORDER BY fldniveau;"
            Dim command As New OleDbCommand(strrecord, con)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            While reader.Read
                ' Levels appear in fldniveau order, each item built from the level number and its
                ' name.
                lstAccesLevel.Items.Add(New clsLibrary.lstItem(reader(1), reader(0), "", 0))
            End While
            reader.Close()
            boLoadAccess = False
        End If
    End Sub

    Private Sub Loadkeys(ByVal lclient As Long)
        Dim strrecord As String = "select fldkey,fldcontinue,flddagin,flddagout from tblkeys where fldclient = " & lclient & " order by fldkey;"
        Dim command As New OleDbCommand(strrecord, con)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        ' Resets the grid to its header row before adding one row per key.
        vskey.Rows.Count = 1
        While reader.Read
            Dim intRowCount As Integer
            vskey.Rows.Count = vskey.Rows.Count + 1
            intRowCount = vskey.Rows.Count - 1
            ' Keys are stored as codes and shown as card numbers.
            vskey(intRowCount, 0) = fctConvertCardNumber(reader(0))
            ' When fldcontinue is True, the date columns are left empty; otherwise they show
            ' flddagin and flddagout.
            If reader(1) = True Then
            Else
                vskey(intRowCount, 1) = reader(2)
                vskey(intRowCount, 2) = reader(3)
            End If
        End While
        reader.Close()
    End Sub

    Private Sub lstAccesLevel_Click(sender As Object, e As System.EventArgs) Handles lstAccesLevel.Click
        If boLoadAccess = False Then
            ' Red marks unsaved level changes; SaveClientAccess sets the button back to grey.
            btExport.BackColor = Color.Red
        End If
    End Sub
End Class
