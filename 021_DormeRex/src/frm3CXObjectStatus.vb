' Shows and edits the phone-extension settings of the objects booked on one reservation. The
' caller first calls Getobjects with a reservation id. It fills cbObject with the objects that
' have a nonzero extension and selects the first one. That selection fires
' cbObject_SelectedIndexChanged, which loads the object's stored CHK, name, DND, MW, restriction
' and status values into the controls. A change to a control enables only its own Change button,
' and each Change handler disables that button again in Finally, so one setting is sent per click;
' most go through CM.InsertInto3xcDB, while status is written to tblobjects directly.
Imports JalveRix
Imports ADODB


Public Class frm3CXObjectStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper that opens and closes every connection in this form and receives every caught
    ''' exception through Errorhandler.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Set by Getobjects; nothing else in this form writes it.
    ''' </summary>
    Public Reservationid As Long
    ''' <summary>
    ''' Used by the Change and wake-up buttons to send a field code and value for an extension
    ''' through InsertInto3xcDB.
    ''' </summary>
    Dim CM As New clCommon
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entry point: it must be called after the form is created, because the combo stays empty
    ''' until then and every other handler reads cbObject.SelectedItem.
    ''' </summary>
    Sub Getobjects(ByVal lReservationid As Long)
        Dim szSQL As String = ""
        Dim pcnMovein As Connection = Nothing, prsMovein As Recordset = Nothing
        Try
            Reservationid = lReservationid
            ' Objects without an extension are left out. The WHERE test on tblobjects drops rows
            ' whose extension is 0, and it also drops reservation rows with no matching object,
            ' because a NULL extension fails the <> 0 test.
            szSQL = "select tblobjects.fldobjectid,tblobjects.fldobjectname,tblobjects.fld3cxextention from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & Reservationid & " and tblobjects.fld3cxextention <> 0;"
            pcnMovein = mysql.open("", "", "", "", True)
            prsMovein = New Recordset
            prsMovein.Open(szSQL, pcnMovein, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While (prsMovein.EOF = False)
                ' The item is built from the object id, name and extension. The handlers below
                ' read the id back with GetID and the extension with GetInfo.
                cbObject.Items.Add(New clsLibrary.lstItem(prsMovein.Fields("fldobjectid").Value, prsMovein.Fields("fldobjectname").Value, prsMovein.Fields("fld3cxextention").Value, 0))
                prsMovein.MoveNext()
            End While
            prsMovein.Close()
            mysql.Close(pcnMovein)
            ' Setting SelectedIndex to 0 raises cbObject_SelectedIndexChanged, which loads the
            ' first object's state. If no object qualifies, the form warns that no extension is
            ' linked and closes itself.
            If cbObject.Items.Count > 0 Then
                cbObject.SelectedIndex = 0
            Else
                MsgBox("Geen extentie gekoppeld aan het object", MsgBoxStyle.Exclamation, "Waarschuwing")
                Me.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, szSQL, 0, False, False)
        Finally
            ' Runs after an exception in the read loop as well, so the reader and connection are
            ' released either way. The reader is closed only while it is still open.
            If prsMovein IsNot Nothing AndAlso prsMovein.State <> ObjectStateEnum.adStateClosed Then
                prsMovein.Close()
            End If
            If pcnMovein IsNot Nothing Then
                mysql.Close(pcnMovein)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the stored settings of the newly selected object in the radio buttons and name box.
    ''' It runs again each time the user picks another object.
    ''' </summary>
    Private Sub cbObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbObject.SelectedIndexChanged
        Dim szSQL As String = ""
        Dim pcnMovein As Connection = Nothing, prsMovein As Recordset = Nothing
        Try
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            ' The extension shown comes from the list item. The remaining values come from
            ' tblobjects by object id.
            txtExtention.Text = ls.GetInfo
            szSQL = "select fld3cxchk,fld3cxnam,fld3cxdnd,fld3cxmw,fld3cxrst,fld3cxsts from tblobjects where fldobjectid = " & ls.GetID & ";"
            pcnMovein = mysql.open("", "", "", "", True)
            prsMovein = New Recordset
            prsMovein.Open(szSQL, pcnMovein, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If (prsMovein.EOF = False) Then
                ' Flag columns are compared with the string "0"; any other value, e.g. "1", checks
                ' the second option of the pair.
                If prsMovein.Fields("fld3cxchk").Value = "0" Then
                    chkOUT.Checked = True
                Else
                    chkin.Checked = True
                End If
                txtNam.Text = prsMovein.Fields("fld3cxnam").Value
                If prsMovein.Fields("fld3cxdnd").Value = "0" Then
                    chkDNDOFF.Checked = True
                Else
                    chkDNDON.Checked = True
                End If
                If prsMovein.Fields("fld3cxmw").Value = "0" Then
                    chkMWOFF.Checked = True
                Else
                    chkMWON.Checked = True
                End If
                ' Only 0, 1 and 2 are handled. Any other value checks none of the three, so the
                ' restriction radios keep whatever was checked for the previously selected object.
                Select Case prsMovein.Fields("fld3cxrst").Value
                    Case "0"
                        chkrstinternal.Checked = True
                    Case "1"
                        chkrstlocal.Checked = True
                    Case "2"
                        chkrstinternational.Checked = True
                End Select
                ' Codes 1 to 9 map one to one onto optStat1 to optStat9. An unknown code likewise
                ' leaves the previous choice in place.
                Select Case prsMovein.Fields("fld3cxsts").Value
                    Case "1"
                        optStat1.Checked = True
                    Case "2"
                        optStat2.Checked = True
                    Case "3"
                        optStat3.Checked = True
                    Case "4"
                        optStat4.Checked = True
                    Case "5"
                        optStat5.Checked = True
                    Case "6"
                        optStat6.Checked = True
                    Case "7"
                        optStat7.Checked = True
                    Case "8"
                        optStat8.Checked = True
                    Case "9"
                        optStat9.Checked = True
                End Select
                ' These lines must come after all the assignments above. Each assignment raises a
                ' CheckedChanged or TextChanged handler that enables a Change button, so disabling
                ' first would leave buttons enabled after merely loading.
                btChangeCHK.Enabled = False
                btchangeDND.Enabled = False
                btchangeMessageLamp.Enabled = False
                btChangeNam.Enabled = False
                btChangeRestriction.Enabled = False
                btChangeStat.Enabled = False
                btSetWakeUp.Enabled = False
                ' Clearing both wake-up combos fires their handlers, which keep btSetWakeUp
                ' disabled until a new hour and minute are picked.
                cbHour.SelectedIndex = -1
                cbMinute.SelectedIndex = -1
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If prsMovein IsNot Nothing AndAlso prsMovein.State <> ObjectStateEnum.adStateClosed Then
                prsMovein.Close()
            End If
            If pcnMovein IsNot Nothing Then
                mysql.Close(pcnMovein)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio being cleared as well as the one being set, so switching
    ''' between chkin and chkOUT calls this pair twice; both only enable the same button.
    ''' </summary>
    Private Sub chkin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkin.CheckedChanged
        btChangeCHK.Enabled = True
    End Sub


    Private Sub chkOUT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOUT.CheckedChanged
        btChangeCHK.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires when the load handler fills the name too, which is why that handler disables
    ''' btChangeNam afterwards.
    ''' </summary>
    Private Sub txtNam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNam.TextChanged
        btChangeNam.Enabled = True
    End Sub

    Private Sub chkDNDON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDNDON.CheckedChanged
        btchangeDND.Enabled = True
    End Sub

    Private Sub chkDNDOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDNDOFF.CheckedChanged
        btchangeDND.Enabled = True
    End Sub

    Private Sub chkMWON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMWON.CheckedChanged
        btchangeMessageLamp.Enabled = True
    End Sub

    Private Sub chkMWOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMWOFF.CheckedChanged
        btchangeMessageLamp.Enabled = True
    End Sub

    Private Sub chkrstinternal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrstinternal.CheckedChanged
        btChangeRestriction.Enabled = True
    End Sub

    Private Sub chkrstlocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrstlocal.CheckedChanged
        btChangeRestriction.Enabled = True
    End Sub

    Private Sub chkrstinternational_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrstinternational.CheckedChanged
        btChangeRestriction.Enabled = True
    End Sub

    ''' <summary>
    ''' Any of the nine status options enables the single status button; its click handler works out
    ''' which option is checked.
    ''' </summary>
    Private Sub optStat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat1.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat2.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat3.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat4.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat5.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat6.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat7.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat8.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub optStat9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStat9.CheckedChanged
        btChangeStat.Enabled = True
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the check-in state: "1 " when chkin is checked, otherwise "0 ". Val turns the
    ''' extension text into a number, giving 0 for text that does not start with digits.
    ''' </summary>
    Private Sub btChangeCHK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeCHK.Click
        Try
            Dim szfld As String, cIN_UIT As Long, szfldValue As String, szVar As String
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            szfld = "CHK"
            cIN_UIT = Val(ls.GetInfo)
            szfldValue = "0 "
            If chkin.Checked = True Then
                szfldValue = "1 "
            End If
            szVar = ""
            CM.InsertInto3xcDB(szfld, szfldValue, szVar, Val(ls.GetInfo))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Disabled even after a failure, so resending needs a fresh change to chkin or chkOUT.
            btChangeCHK.Enabled = False
        End Try
    End Sub

    Private Sub btChangeNam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeNam.Click
        Try
            Dim szfld As String, cIN_UIT As Long, szfldValue As String, szVar As String
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            ' The name travels in the third argument, while the value argument is the fixed "0 ".
            szfld = "NAM"
            cIN_UIT = Val(ls.GetInfo)
            szfldValue = "0 "
            szVar = txtNam.Text
            CM.InsertInto3xcDB(szfld, szfldValue, szVar, Val(ls.GetInfo))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            btChangeNam.Enabled = False
        End Try
    End Sub

    Private Sub btchangeDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btchangeDND.Click
        Try
            Dim szfld As String, cIN_UIT As Long, szfldValue As String, szVar As String
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            szfld = "DND"
            cIN_UIT = Val(ls.GetInfo)
            szfldValue = "0 "
            ' DND is sent as "1 " only when chkDNDON is checked; chkDNDOFF leaves the default "0
            ' ".
            If chkDNDON.Checked = True Then
                szfldValue = "1 "
            End If
            szVar = ""
            CM.InsertInto3xcDB(szfld, szfldValue, szVar, Val(ls.GetInfo))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            btchangeDND.Enabled = False
        End Try
       
    End Sub

    Private Sub btchangeMessageLamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btchangeMessageLamp.Click
        Try
            Dim szfld As String, cIN_UIT As Long, szfldValue As String, szVar As String
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            ' The code is padded with a space to three characters, the width of the other codes
            ' such as "CHK", "DND" and "RST".
            szfld = "MW "
            cIN_UIT = Val(ls.GetInfo)
            szfldValue = "0 "
            If chkMWON.Checked = True Then
                szfldValue = "1 "
            End If
            szVar = ""
            CM.InsertInto3xcDB(szfld, szfldValue, szVar, Val(ls.GetInfo))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            btchangeMessageLamp.Enabled = False
        End Try
        
    End Sub

    Private Sub btChangeRestriction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeRestriction.Click
        Try
            Dim szfld As String, cIN_UIT As Long, szfldValue As String, szVar As String
            Dim ls As clsLibrary.lstItem
            Try
                ls = cbObject.SelectedItem
                szfld = "RST"
                cIN_UIT = Val(ls.GetInfo)
                ' Defaults to "2 ", the value the load handler shows as chkrstinternational. It is
                ' only overwritten for internal ("0 ") or local ("1 "), so international and no
                ' selection both send "2 ".
                szfldValue = "2 "

                If chkrstinternal.Checked = True Then
                    szfldValue = "0 "
                ElseIf chkrstlocal.Checked = True Then
                    szfldValue = "1 "
                End If

                szVar = ""
                CM.InsertInto3xcDB(szfld, szfldValue, szVar, Val(ls.GetInfo))
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        Finally
            ' The inner Catch reports errors, so this outer Finally only has to disable the
            ' button, which it does whether or not the send succeeded.
            btChangeRestriction.Enabled = False
        End Try
        
    End Sub

    ''' <summary>
    ''' Unlike the other settings, status is written straight to tblobjects.fld3cxsts by object id
    ''' instead of through CM. That column is the one cbObject_SelectedIndexChanged reads back the
    ''' next time this object is selected.
    ''' </summary>
    Private Sub btChangeStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeStat.Click
        Dim szSQL As String = ""
        Try
            Dim pcnMovein As Connection, ls As clsLibrary.lstItem, statnummer As String
            Try
                ls = cbObject.SelectedItem
                ' With no option checked, the default "5" is written; otherwise the first checked
                ' option, tested from 1 to 9, wins.
                statnummer = "5"
                If optStat1.Checked = True Then
                    statnummer = "1"
                ElseIf optStat2.Checked = True Then
                    statnummer = "2"
                ElseIf optStat3.Checked = True Then
                    statnummer = "3"
                ElseIf optStat4.Checked = True Then
                    statnummer = "4"
                ElseIf optStat5.Checked = True Then
                    statnummer = "5"
                ElseIf optStat6.Checked = True Then
                    statnummer = "6"
                ElseIf optStat7.Checked = True Then
                    statnummer = "7"
                ElseIf optStat8.Checked = True Then
                    statnummer = "8"
                ElseIf optStat9.Checked = True Then
                    statnummer = "9"
                End If

                ' The values are inserted unquoted, e.g. option 3 on object 12 gives "update
                ' tblobjects set fld3cxsts = 3 where fldobjectid = 12;". The text is kept in szSQL
                ' so the error handler can report it.
                szSQL = "update tblobjects set fld3cxsts = " & statnummer & " where fldobjectid = " & ls.GetID & ";"
                pcnMovein = mysql.open("", "", "", "", True)
                pcnMovein.Execute(szSQL)
                mysql.Close(pcnMovein)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, szSQL, 0, False, False)
            End Try
        Finally
            btChangeStat.Enabled = False
        End Try   
    End Sub

    Private Sub cbHour_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHour.SelectedIndexChanged
        ' Both combos must have a choice. Each combo's handler checks both, because either one can
        ' be picked last.
        If cbHour.SelectedIndex > -1 And cbMinute.SelectedIndex > -1 Then
            btSetWakeUp.Enabled = True
        Else
            btSetWakeUp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same test as the hour handler. Resetting either combo to -1 through code also lands here and
    ''' disables the button.
    ''' </summary>
    Private Sub cbMinute_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMinute.SelectedIndexChanged
        If cbHour.SelectedIndex > -1 And cbMinute.SelectedIndex > -1 Then
            btSetWakeUp.Enabled = True
        Else
            btSetWakeUp.Enabled = False
        End If
    End Sub

    Private Sub btCancelWateup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelWateup.Click
        Try
            Dim ls As clsLibrary.lstItem
            ' The extension is passed here as the raw GetInfo text, not through Val as in the
            ' Change handlers.
            ls = cbObject.SelectedItem
            ' Four spaces take the place of the four-digit time to reset the wake-up call. If this
            ' fails, the error handler reports it.
            CM.InsertInto3xcDB("WKP", "    ", "", ls.GetInfo)
            MsgBox("Wekdienst geannuleerd!", MsgBoxStyle.Information, "Waarschuwing")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Enabled only while both an hour and a minute are chosen, so both SelectedItem values are set
    ''' when this runs.
    ''' </summary>
    Private Sub btSetWakeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetWakeUp.Click
        ' szSQL holds the time to display, not a query. It starts as four spaces and becomes,
        ' e.g., "07:30", which goes into the confirmation and into the error handler.
        Dim szSQL As String = "    "
        Try
            szSQL = cbHour.SelectedItem & ":" & cbMinute.SelectedItem
            Dim ls As clsLibrary.lstItem
            ls = cbObject.SelectedItem
            ' The value is the hour and minute joined without a separator, e.g. "07" and "30" give
            ' "0730".
            CM.InsertInto3xcDB("WKP", cbHour.SelectedItem & cbMinute.SelectedItem, "", ls.GetInfo)
            MsgBox("Wekdienst ingesteld op " & szSQL & ".", MsgBoxStyle.Information, "Waarschuwing")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, szSQL, 0, False, False)
        Finally
            ' Runs on success and failure alike. Resetting both combos raises their handlers,
            ' which keep the button disabled until a new hour and minute are both chosen.
            btSetWakeUp.Enabled = False
            cbHour.SelectedIndex = -1
            cbMinute.SelectedIndex = -1
        End Try
    End Sub
End Class
