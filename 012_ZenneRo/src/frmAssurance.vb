' Shows and edits one customer's insurance policies stored in tblassurance. LoadC is the public
' entry point: it records the customer, titles the window from that customer's main contact and
' shows the policy with the highest id. The navigation buttons each open a connection, call
' SearchAssurance with a direction and close it again. SearchAssurance turns cID and
' CurrentCustomer into a single min/max id query and passes the result to LoadA, or to emptyfields
' when nothing matches. cID is the shared state: zero means an unsaved new record, and Save relies
' on it to decide whether to read back a generated id.
Imports JalveRix
Public Class frmAssurance

  ''' <summary>
  ''' Id of the policy on screen. LoadA sets it, emptyfields resets it to 0, and Save fills it in
  ''' after writing a new record.
  ''' </summary>
  Public cID As Long = 0
  ''' <summary>
  ''' Customer whose policies are browsed and saved. Only LoadC sets it, so navigating before LoadC
  ''' searches customer 0.
  ''' </summary>
  Public CurrentCustomer As Long = 0
  Private mysql As New clMySQL

  ''' <summary>
  ''' Applies the chosen range only when the clCommon picker returns True. Each date is clamped to
  ''' its DateTimePicker's limit, because assigning a Value outside MinDate/MaxDate throws.
  ''' </summary>
  Private Sub btCalendar_Click(sender As System.Object, e As System.EventArgs) Handles btCalendar.Click
    Dim dtstart As DateTime = dtFrom.Value
    Dim dtEnd As DateTime = dtTill.Value
    Dim common As New clCommon
    If common.Selectdates(dtstart, dtEnd) = True Then
      If dtstart < dtFrom.MinDate Then dtFrom.Value = dtFrom.MinDate Else dtFrom.Value = dtstart
      If dtEnd > dtTill.MaxDate Then dtTill.Value = dtTill.MaxDate Else dtTill.Value = dtEnd
    End If
  End Sub

  ''' <summary>
  ''' Sets cID before querying. If no row exists for lID, emptyfields resets cID to 0, so the form
  ''' never keeps an id it could not load.
  ''' </summary>
  Private Sub LoadA(dbconn As ADODB.Connection, lID As Long)
    Dim rsLoad As ADODB.Recordset = Nothing
    Dim sSQL As String
    Try
      cID = lID
      sSQL = " select * from tblassurance where fldpolisid = " & cID & ";"
      rsLoad = New ADODB.Recordset
      rsLoad.Open(sSQL, dbconn)
      If rsLoad.EOF = False Then
        ' The id box combines id and number, e.g. id 42 and number AB12 give "42:AB12". Save
        ' writes the same format after an insert.
        txtPolisID.Text = rsLoad.Fields("fldpolisid").Value & ":" & rsLoad.Fields("fldpolisnumber").Value
        txtPolisnumber.Text = rsLoad.Fields("fldpolisnumber").Value
        cbVendor.Text = rsLoad.Fields("fldvendor").Value
        dtFrom.Value = rsLoad.Fields("fldvalidfrom").Value
        dtTill.Value = rsLoad.Fields("fldvalidtill").Value
        txtInfo.Text = rsLoad.Fields("fldinfo").Value
        txtExtra.Text = rsLoad.Fields("fldextra").Value
      Else
        emptyfields()
      End If
      rsLoad.Close()
    Catch ex As Exception
      ' Closes the recordset only if it is still open, so a failure during Open does not raise a
      ' second error here.
      If rsLoad IsNot Nothing AndAlso rsLoad.State <> ADODB.ObjectStateEnum.adStateClosed Then rsLoad.Close()
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub
  ''' <summary>
  ''' Puts the form in new-record state. cID 0 makes the next Save create a row instead of
  ''' overwriting one.
  ''' </summary>
  Private Sub emptyfields()
    cID = 0
    txtPolisID.Text = "?"
    txtPolisnumber.Clear()
    cbVendor.Text = ""
    dtFrom.Value = Now.Date
    dtTill.Value = Now.Date
    txtInfo.Clear()
    txtExtra.Clear()
  End Sub
  ''' <summary>
  ''' Runs only when clGlobal._ML is set. Otherwise the designer captions stay. Each caption is
  ''' looked up by its index in clGlobal._TL.
  ''' </summary>
  Private Sub Translate()
    Try
      If clGlobal._ML = True Then
        Text = clGlobal._TL(883)
        btNew.ToolTipText = clGlobal._TL(884)
        btSave.ToolTipText = clGlobal._TL(885)
        btDelete.Text = clGlobal._TL(886)
        btFirst.ToolTipText = clGlobal._TL(887)
        btPrevious.ToolTipText = clGlobal._TL(888)
        ToolStripButton6.ToolTipText = clGlobal._TL(889)
        btLast.ToolTipText = clGlobal._TL(890)
        btPrint.ToolTipText = clGlobal._TL(891)
        btPreview.ToolTipText = clGlobal._TL(892)

        Label1.Text = clGlobal._TL(893)
        Label2.Text = clGlobal._TL(894)
        Label3.Text = clGlobal._TL(895)
        Label4.Text = clGlobal._TL(896)
        Label5.Text = clGlobal._TL(897)

      End If
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
    End Try
  End Sub


  Private Sub frmAssurance_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    ' Hides preview when clGlobal.VIRTUAL is set, before captions are translated.
    If clGlobal.VIRTUAL = True Then btPreview.Visible = False
    Translate()
  End Sub
  ''' <summary>
  ''' Defaults to _Last. With policy ids 3, 7 and 9 and cID 7, _Next queries min(id) &gt; 7 and
  ''' loads 9, and _Previous queries max(id) &lt; 7 and loads 3. From 9, _Next returns NULL, so the
  ''' form is emptied. When cID is 0, _Previous jumps to the first id and _Next to the last. There
  ''' is no Try, so errors go to the calling handler.
  ''' </summary>
  Private Sub SearchAssurance(dbconn As ADODB.Connection, Optional lSearch As clGlobal.Search = clGlobal.Search._Last)
    Dim rsSearch As ADODB.Recordset
    Dim sSQL As String = ""
    Select Case lSearch
      Case Is = clGlobal.Search._First
        sSQL = " select min(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & ";"
      Case Is = clGlobal.Search._Previous
        If cID = 0 Then
          sSQL = " select min(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & ";"
        Else
          sSQL = " select max(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & " AND fldpolisid < " & cID & ";"
        End If
      Case Is = clGlobal.Search._Next
        If cID = 0 Then
          sSQL = " select max(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & ";"
        Else
          sSQL = " select min(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & " AND fldpolisid > " & cID & ";"
        End If
      Case Is = clGlobal.Search._Last
        sSQL = " select max(fldpolisid) from tblassurance where fldcustomerid = " & CurrentCustomer & ";"
    End Select
    rsSearch = New ADODB.Recordset
    rsSearch.Open(sSQL, dbconn)
    ' An aggregate query always returns one row, so "no policy in that direction" shows up as NULL
    ' rather than EOF.
    If IsDBNull(rsSearch.Fields(0).Value) = False Then
      LoadA(dbconn, rsSearch.Fields(0).Value)
    Else
      emptyfields()
    End If
    rsSearch.Close()
  End Sub

  ''' <summary>
  ''' The title is built from the contact with fldindex 0, name and first name trimmed together. It
  ''' is left unchanged when the customer has no such contact. The last policy is then shown.
  ''' </summary>
  Public Sub LoadC(dbconn As ADODB.Connection, lcustomer As Long)
    Dim rsLoad As ADODB.Recordset
    Dim sSQL As String
    Try
      CurrentCustomer = lcustomer
      sSQL = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid= " & CurrentCustomer & " and fldindex = 0;"
      rsLoad = New ADODB.Recordset
      rsLoad.Open(sSQL, dbconn)
      If rsLoad.EOF = False Then Text = "Verzekeringen van " & rsLoad.Fields(0).Value
      rsLoad.Close()
      SearchAssurance(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the vendor list on every drop-down from the distinct vendors of all policies, sorted
  ''' by GROUP BY/ORDER BY. It uses its own connection. GetCombo still runs when the query failed.
  ''' </summary>
  Private Sub cbVendor_DropDown(sender As System.Object, e As System.EventArgs) Handles cbVendor.DropDown
    Dim common As clCommon
    Dim dbconn As ADODB.Connection = Nothing
    Dim rsCustomer As ADODB.Recordset = Nothing
    Try
      cbVendor.Items.Clear()
      dbconn = mysql.open("", "", "", "", True)
      rsCustomer = New ADODB.Recordset
      rsCustomer.Open(" select fldvendor from tblassurance group by fldvendor order by fldvendor;", dbconn)
      While rsCustomer.EOF = False
        cbVendor.Items.Add(rsCustomer.Fields("fldvendor").Value)
        rsCustomer.MoveNext()
      End While
      rsCustomer.Close()
      mysql.Close(dbconn)
    Catch ex As Exception
      If rsCustomer IsNot Nothing AndAlso rsCustomer.State <> ADODB.ObjectStateEnum.adStateClosed Then rsCustomer.Close()
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
    common = New clCommon
    common.GetCombo(sender, 0, 0)
  End Sub

  ''' <summary>
  ''' The second PrintForm argument is True here for preview and False in btPrint_Click for
  ''' printing.
  ''' </summary>
  Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
    Dim preview As New clPrintPreview
    preview.PrintForm(Me, True)
  End Sub

  Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
    Dim preview As New clPrintPreview
    preview.PrintForm(Me, False)
  End Sub

  ''' <summary>
  ''' Uses the default direction of SearchAssurance, i.e. the customer's highest policy id.
  ''' </summary>
  Private Sub btLast_Click(sender As System.Object, e As System.EventArgs) Handles btLast.Click
    Dim dbconn As ADODB.Connection = Nothing
    Try
      dbconn = mysql.open("", "", "", "", True)
      SearchAssurance(dbconn)
      mysql.Close(dbconn)
    Catch ex As Exception
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Moves to the next policy id of the current customer.
  ''' </summary>
  Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
    Dim dbconn As ADODB.Connection = Nothing
    Try
      dbconn = mysql.open("", "", "", "", True)
      SearchAssurance(dbconn, clGlobal.Search._Next)
      mysql.Close(dbconn)
    Catch ex As Exception
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub btPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btPrevious.Click
    Dim dbconn As ADODB.Connection = Nothing
    Try
      dbconn = mysql.open("", "", "", "", True)
      SearchAssurance(dbconn, clGlobal.Search._Previous)
      mysql.Close(dbconn)
    Catch ex As Exception
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub btFirst_Click(sender As System.Object, e As System.EventArgs) Handles btFirst.Click
    Dim dbconn As ADODB.Connection = Nothing
    Try
      dbconn = mysql.open("", "", "", "", True)
      SearchAssurance(dbconn, clGlobal.Search._First)
      mysql.Close(dbconn)
    Catch ex As Exception
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Only a stored record (cID &gt; 0) can be deleted, and only after confirmation. The following
  ''' default search then shows the customer's highest remaining policy, or empties the form if none
  ''' are left.
  ''' </summary>
  Private Sub btDelete_Click(sender As System.Object, e As System.EventArgs) Handles btDelete.Click
    Dim dbconn As ADODB.Connection = Nothing
    Try
      If cID > 0 Then
        If MsgBox(IIf(clGlobal._ML = True, clGlobal._TL(900), "Verzekering verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
          dbconn = mysql.open("", "", "", "", True)
          dbconn.Execute("delete from tblassurance where fldpolisid = " & cID & ";")
          SearchAssurance(dbconn)
          mysql.Close(dbconn)
        End If
      End If
    Catch ex As Exception
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub btNew_Click(sender As System.Object, e As System.EventArgs) Handles btNew.Click
    emptyfields()
  End Sub

  Private Sub btSave_Click(sender As System.Object, e As System.EventArgs) Handles btSave.Click
    Try
      Dim dbconn As ADODB.Connection
      dbconn = mysql.open("", "", "", "", True)
      Save(dbconn)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Returns True only when the statement ran. A blank policy number shows a message and returns
  ''' False. The same REPLACE is used for new and existing rows. For an existing cID, MySQL REPLACE
  ''' deletes and reinserts the row, so fldnumber and fldstatus are written as 0 every time.
  ''' </summary>
  Private Function Save(dbconn As ADODB.Connection) As Boolean
    Dim sSQL As String
    Dim retval As Boolean = False
    Try
      If txtPolisnumber.Text.Length > 0 Then
        ' Backslashes are doubled before quotes are escaped. In the reverse order, the backslash
        ' added for a quote would be doubled too. For example, O'Brien becomes O\'Brien. Dates are
        ' sent as yyyy-MM-dd.
        sSQL = " replace into tblassurance (fldpolisid,fldcustomerid,fldvalidfrom,fldvalidtill,fldpolisnumber,fldvendor,fldinfo,fldextra,fldnumber,fldstatus)values(" & _
          cID & "," & CurrentCustomer & ",'" & _
          Format(dtFrom.Value.Date, "yyyy-MM-dd") & "','" & _
          Format(dtTill.Value.Date, "yyyy-MM-dd") & "','" & _
          txtPolisnumber.Text.Replace("\", "\\").Replace("'", "\'") & "','" & _
          cbVendor.Text.Replace("\", "\\").Replace("'", "\'") & "','" & _
          txtInfo.Text.Replace("\", "\\").Replace("'", "\'") & "','" & _
          txtExtra.Text.Replace("\", "\\").Replace("'", "\'") & _
          "',0,0);"
        dbconn.Execute(sSQL)
        ' Only a new record reads back its id. Storing it in cID makes later saves target this row
        ' rather than create another.
        If cID = 0 Then
          cID = mysql.GetInsertID(dbconn, "")
          txtPolisID.Text = cID & ":" & txtPolisnumber.Text
        End If
        ' Set only after Execute succeeds; an exception leaves it False.
        retval = True
      Else
        MsgBox(IIf(clGlobal._ML = True, clGlobal._TL(900), "Bewaren is alleen mogelijk als er een polisnummer gekend is."), vbInformation, IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"))
      End If
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
    Return retval
  End Function

  ''' <summary>
  ''' Re-centers the form on its parent whenever it moves, so it cannot be dragged away.
  ''' </summary>
  Private Sub frmAssurance_Move(sender As System.Object, e As System.EventArgs) Handles Me.Move
    Me.CenterToParent()
  End Sub

  ''' <summary>
  ''' Closes only when Save returns True. A missing policy number or a failed write keeps the form
  ''' open with its data.
  ''' </summary>
  Private Sub btnmOK_Click(sender As System.Object, e As System.EventArgs) Handles btnmOK.Click
    Try
      Dim dbconn As ADODB.Connection
      dbconn = mysql.open("", "", "", "", True)
      Dim saved As Boolean = Save(dbconn)
      mysql.Close(dbconn)
      If saved = True Then Me.Close()
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Closes without saving; unsaved edits are lost.
  ''' </summary>
  Private Sub btnmCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnmCancel.Click
    Me.Close()
  End Sub
End Class
