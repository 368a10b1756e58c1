''' <summary>
''' Edits or adds a customer message, backed by the tblmessage header table and the tblmessagedetail
''' text rows. GetMessage, AddMessageFor and GetCustomer are the entry points, and the btCustomer
''' button can also set the customer. They fill ExistingMessage, MessageID and cCustomerid, and
''' SaveMessage uses these three fields to choose between inserts and updates. The status combo box
''' is filled once, either by an entry point or by Load, whichever runs first. The OK button saves
''' and closes the form only when the save set DialogResult to OK.
''' </summary>
Public Class frmAddMessage
    ''' <summary>
    ''' Holds tblmessage.fldid. A value of 0 makes the save insert a new tblmessage row first.
    ''' </summary>
    Public ExistingMessage As Long = 0
    ''' <summary>
    ''' Holds tblmessagedetail.fldmessageid. Any nonzero value makes the save update that detail row
    ''' instead of inserting one.
    ''' </summary>
    Public MessageID As Long = 0
    Public cCustomerid As Long = 0
    Private mysql As New clMySQL(), CM As New clCommon
    Private Sub Translate()
        Try
            ' Captions are replaced from _TL only while _ML is set; otherwise the designer texts
            ' stay.
            If _ML Then
                Me.Text = _TL(2322)
                Label1.Text = _TL(2323)
                Label2.Text = _TL(2324)
                btOK.Text = _TL(2325)
                btcancel.Text = _TL(2326)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "")
        End Try
    End Sub
    ''' <summary>
    ''' Sets all three state fields, so a later save takes the update branch. The name column comes
    ''' from the contact with fldindex 0. Although the join is a LEFT JOIN, the WHERE on a detail
    ''' column keeps only headers that have the requested detail row.
    ''' </summary>
    Public Sub GetMessage(ByVal lId As Long)
        Dim MySQLcn As ADODB.Connection = Nothing, rs As New ADODB.Recordset
        Try
            Me.Text = "Melding aanpassen!"
            Dim sSQL As String
            MySQLcn = mysql.open
            sSQL = " SELECT tblmessagedetail.fldmessage,tblmessagedetail.fldid, " & _
                   " (select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts WHERE" & _
                   " tblcustomercontacts.fldcustomerid = tblmessage.fldcustomerid and tblcustomercontacts.fldindex = 0) as name, tblmessage.fldcustomerid,tblmessage.fldstatus" & _
                   " from tblmessage LEFT JOIN tblmessagedetail on tblmessagedetail.fldid = tblmessage.fldid" & _
                   " WHERE tblmessagedetail.fldmessageid = " & lId & ";"
            rs.Open(sSQL, MySQLcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                ExistingMessage = rs.Fields("fldid").Value
                MessageID = lId
                cCustomerid = rs.Fields("fldcustomerid").Value
                txtCustomer.Text = rs.Fields("name").Value
                RTMessage.Rtf = rs.Fields("fldmessage").Value
                ' Fills the list here because this may run before Load. SelectedIndex equals the
                ' stored status only because LoadStatus adds ids 0, 1, 2 in that order.
                If cbStatus.Items.Count = 0 Then LoadStatus()
                cbStatus.SelectedIndex = rs.Fields("fldstatus").Value
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' Open can fail before the recordset is open, so it is closed only when its state says
            ' it is open.
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
            If MySQLcn IsNot Nothing Then mysql.Close(MySQLcn)
        End Try
    End Sub
    ''' <summary>
    ''' Sets ExistingMessage but leaves MessageID at its value, so a save with MessageID 0 inserts
    ''' only a new detail row under this header.
    ''' </summary>
    Public Sub AddMessageFor(ByVal lid As Long)
        Dim MySQLcn As ADODB.Connection = Nothing, rs As New ADODB.Recordset
        Try
            Dim sSQL As String
            MySQLcn = mysql.open()
            sSQL = " SELECT (select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid =" & _
                   " tblmessage.fldcustomerid and tblcustomercontacts.fldindex = 0) as name,tblmessage.fldcustomerid,tblmessage.fldstatus from tblmessage where tblmessage.fldid = " & lid & ";"
            rs.Open(sSQL, MySQLcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                cCustomerid = rs.Fields("fldcustomerid").Value
                ExistingMessage = lid
                txtCustomer.Text = rs.Fields("name").Value
                If cbStatus.Items.Count = 0 Then LoadStatus()
                cbStatus.SelectedIndex = rs.Fields("fldstatus").Value
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
            If MySQLcn IsNot Nothing Then mysql.Close(MySQLcn)
        End Try
    End Sub
    ''' <summary>
    ''' Sets only the customer. With both ids still 0, the save inserts a header and then a detail
    ''' row.
    ''' </summary>
    Public Sub GetCustomer(ByVal lcustomerid As Long)
        Try
            cCustomerid = lcustomerid
            Dim MySQLcn As ADODB.Connection = mysql.open()
            txtCustomer.Text = CM.GetCustomerName(MySQLcn, cCustomerid)
            mysql.Close(MySQLcn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub SaveMessage()
        Dim MySQLcn As ADODB.Connection = Nothing
        Try
            If cCustomerid > 0 Then
                MySQLcn = mysql.open()
                Dim nstatus As clsLibrary.lstItem, stext As String
                nstatus = cbStatus.selectedItem
                stext = RTMessage.Rtf
                ' Example: with MessageID 0 and ExistingMessage 0, a header is inserted with fldid
                ' 0, its id is taken from GetInsertID, and the detail row is linked to that id.
                If MessageID = 0 Then
                    If ExistingMessage = 0 Then
                        MySQLcn.Execute(" insert into tblmessage (fldid,fldcustomerid,fldstatus)values(0," & cCustomerid & "," & nstatus.GetID & ");")
                        ExistingMessage = mysql.GetInsertID(MySQLcn)
                    End If
                    ' The RTF text goes in as a command parameter rather than being concatenated
                    ' into the SQL.
                    ExecuteWithText(MySQLcn, "insert into tblmessagedetail (fldmessageid,fldid,flddatetime,fldmessage,flduserid)values(0," & ExistingMessage & ",now(),?," & CurrentUser & ");", stext)
                Else
                    MySQLcn.Execute(" UPDATE tblmessage set fldstatus = " & nstatus.GetID & " WHERE fldid = " & ExistingMessage & ";")
                    ExecuteWithText(MySQLcn, " update tblmessagedetail set fldmessage = ? where fldmessageid = " & MessageID & ";", stext)
                End If
                ' Reached only after every statement has succeeded. An exception skips it, so
                ' btOK_Click leaves the form open.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show(IIf(_ML, _TL(2327), "Klant selecteren!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            If MySQLcn IsNot Nothing Then mysql.Close(MySQLcn)
        End Try
    End Sub
    Private Sub ExecuteWithText(ByVal cn As ADODB.Connection, ByVal sSQL As String, ByVal sText As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sSQL
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' The declared size is never below 1. For example, empty text gives a size of 1, not 0.
        cmd.Parameters.Append(cmd.CreateParameter("fldmessage", ADODB.DataTypeEnum.adLongVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(sText.Length, 1), sText))
        cmd.Execute()
    End Sub
    Private Sub frmAddMessage_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    Private Sub frmAddMessage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge so Mainform.toolstrip no longer carries this form's items after
        ' it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmAddMessage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Translate()
            ' Selects index 0 only when no entry point has filled the list yet, so a status
            ' already loaded from the database is not overwritten.
            If cbStatus.Items.Count = 0 Then
                LoadStatus()
                cbStatus.SelectedIndex = 0
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The item order makes each list index equal its id, which GetMessage and AddMessageFor depend
    ''' on.
    ''' </summary>
    Private Sub LoadStatus()
        cbStatus.Items.Add(New clsLibrary.lstItem("0", IIf(_ML, _TL(2328), "Open"), ""))
        cbStatus.Items.Add(New clsLibrary.lstItem("1", IIf(_ML, _TL(2329), "Bezig"), ""))
        cbStatus.Items.Add(New clsLibrary.lstItem("2", IIf(_ML, _TL(2330), "Afgewerkt"), ""))
    End Sub
    Private Sub btCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btCustomer.Click
        Try
            cCustomerid = CM.GetCustomerID(enCustomerType.Common)
            ' When GetCustomerID returns 0, the name box is cleared and the field stays 0, so
            ' SaveMessage shows its warning instead of saving.
            If cCustomerid <> 0 Then
                Dim MySQLcn As ADODB.Connection = mysql.open()
                txtCustomer.Text = CM.GetCustomerName(MySQLcn, cCustomerid)
                mysql.Close(MySQLcn)
            Else
                txtCustomer.Clear()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btcancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btOK.Click
        SaveMessage()
        ' Closes only on a successful save. A missing customer or an error keeps the dialog open
        ' for correction.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close()
    End Sub
End Class
