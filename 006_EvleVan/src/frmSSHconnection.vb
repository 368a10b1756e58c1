' Edits the SSH tunnel settings for the current terminal and persists them in two places. The Load
' handler fills the controls from the clGlobal ST1, ST2 and ST3 arrays and falls back to defaults
' where a stored value is zero or empty. SaveSSHSettings copies the controls back into those
' arrays, writes them with REPLACE INTO to three settings tables keyed by setting id and
' clGlobal.intTerminal, then writes a connection file under PRESYSFOLDER. OK closes the form only
' after a successful save, Save stays open and Cancel closes without saving.
Imports JalveRix

Public Class frmSSHconnection

	Private Sub frmSSHconnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		chkSSH.Checked = JalveRix.clGlobal.ST1(293)
		Me.chkPutty.Checked = JalveRix.clGlobal.ST1(294)
		' Zero counts as unset, so a stored 0 shows 22 and a stored 2222 shows 2222. The other
		' numeric fields fall back to 3306 in the same way.
		Me.pnSSHServerPort.Value = IIf(JalveRix.clGlobal.ST2(272) = 0, 22, JalveRix.clGlobal.ST2(272))
		' An empty stored address falls back to the main clGlobal.Server value.
		Me.txtSSHserveradress.Text = IIf(JalveRix.clGlobal.ST3(205).Length = 0, JalveRix.clGlobal.Server, JalveRix.clGlobal.ST3(205))
		Me.txtSSHUser.Text = IIf(JalveRix.clGlobal.ST3(203).Length = 0, "ssh", JalveRix.clGlobal.ST3(203))
		Me.txtSSHpwd.Text = IIf(JalveRix.clGlobal.ST3(204).Length = 0, "<ssh-password>", JalveRix.clGlobal.ST3(204))
		Me.pnsshdatabaseport.Value = IIf(JalveRix.clGlobal.ST2(273) = 0, 3306, JalveRix.clGlobal.ST2(273))
		Me.txtsshdatabaselocation.Text = IIf(JalveRix.clGlobal.ST3(206).Length = 0, "localhost", JalveRix.clGlobal.ST3(206))
		Me.pnSSHlistenport.Value = IIf(JalveRix.clGlobal.ST2(274) = 0, 3306, JalveRix.clGlobal.ST2(274))

	End Sub

	''' <summary>
	''' Returns True only when all three statements and the file write complete. The globals are
	''' overwritten before any database work, so a failed save still leaves them holding the form's
	''' values.
	''' </summary>
	Private Function SaveSSHSettings()
		Dim success As Boolean = False
		clGlobal.ST1(293) = Me.chkSSH.Checked
		clGlobal.ST1(294) = Me.chkPutty.Checked
		clGlobal.ST2(272) = Me.pnSSHServerPort.Value
		clGlobal.ST3(205) = Me.txtSSHserveradress.Text
		clGlobal.ST3(203) = Me.txtSSHUser.Text
		clGlobal.ST3(204) = Me.txtSSHpwd.Text
		clGlobal.ST2(273) = Me.pnsshdatabaseport.Value
		clGlobal.ST3(206) = Me.txtsshdatabaselocation.Text
		clGlobal.ST2(274) = Me.pnSSHlistenport.Value

		Dim MyMysql As New JalveRix.clMySQL
		Dim cn As ADODB.Connection
		cn = MyMysql.open("", "", "", "", True)
		Try
			Dim sSQL As String = "replace into tblsettings1 (fldid,fldterminal,fldvalue)values ("

			' Each boolean is stored as "1" or "0", and both rows go in one statement. The second
			' row's id comes from S1.enSSH_Putty rather than a literal.
			sSQL += "" & 293 & "," & clGlobal.intTerminal & "," & IIf(clGlobal.ST1(293) = True, "1", "0") & "), " & _
					   "(" & clGlobal.S1.enSSH_Putty & "," & clGlobal.intTerminal & "," & IIf(clGlobal.ST1(294) = True, "1", "0") & ");"
			cn.Execute(sSQL)

			sSQL = "replace into tblsettings2 (fldid,fldterminal,fldvalue)values(" & 272 & "," & clGlobal.intTerminal & "," & clGlobal.ST2(272) & _
				   "),(" & 273 & "," & clGlobal.intTerminal & "," & clGlobal.ST2(273) & _
				   "),(" & 274 & "," & clGlobal.intTerminal & "," & clGlobal.ST2(274) & ");"
			cn.Execute(sSQL)

			' Backslashes are doubled before quotes are escaped, so the backslash added for a
			' quote is not doubled again. For example, O'B\x becomes O\'B\\x.
			sSQL = "replace into tblsettings3 (fldid,fldterminal,fldvalue)values(" & 205 & "," & clGlobal.intTerminal & ",'" & clGlobal.ST3(205).Replace("\", "\\").Replace("'", "\'") & _
					  "'),(" & 203 & "," & clGlobal.intTerminal & ",'" & clGlobal.ST3(203).Replace("\", "\\").Replace("'", "\'") & _
					  "'),(" & 204 & "," & clGlobal.intTerminal & ",'" & clGlobal.ST3(204).Replace("\", "\\").Replace("'", "\'") & _
					  "'),(" & 206 & "," & clGlobal.intTerminal & ",'" & clGlobal.ST3(206).Replace("\", "\\").Replace("'", "\'") & "');"
			cn.Execute(sSQL)
			Dim strfilename As String = clGlobal.PRESYSFOLDER & "last_presys_connection.pdn"
			Dim strfiledata As String = ""
			' The ssh_ lines are written only when SSH is enabled. The server, database, pwd and
			' uid lines are always appended, and the last one has no trailing line break.
			If Me.chkSSH.Checked Then
				strfiledata = "ssh_putty:" & IIf(Me.chkPutty.Checked, "1", "0") & vbCrLf &
							  "ssh_server:" & Me.txtSSHserveradress.Text & vbCrLf & _
							  "ssh_serverport:" & Trim(Str(Me.pnSSHServerPort.Value)) & vbCrLf & _
							  "ssh_user:" & Me.txtSSHUser.Text & vbCrLf & _
							  "ssh_pwd:" & Me.txtSSHpwd.Text & vbCrLf & _
							  "ssh_databaseport:" & Trim(Str(Me.pnsshdatabaseport.Value)) & vbCrLf & _
						  "ssh_databaselocation:" & Me.txtsshdatabaselocation.Text & vbCrLf & _
						   "ssh_listenport:" & Trim(Str(Me.pnSSHlistenport.Value)) & vbCrLf
			End If

			strfiledata += "server:" & clGlobal.Server & vbCrLf & _
					  "database:" & clGlobal.Database & vbCrLf & _
					  "pwd:" & clGlobal.PWD & vbCrLf & _
					  "uid:" & clGlobal.UID

			Dim MyCom As New JalveRix.clCommon
			' The whole text passes through clCommon.Encrypt before it is written.
			strfiledata = MyCom.Encrypt(strfiledata)
			' Any existing file is removed, and WriteAllText with append False writes the new
			' content.
			If My.Computer.FileSystem.FileExists(strfilename) Then My.Computer.FileSystem.DeleteFile(strfilename)
			My.Computer.FileSystem.WriteAllText(strfilename, strfiledata, False)
			success = True
		Catch ex As Exception
			' Any exception is reported here, and success stays False, so btok_Click keeps the
			' form open.
			MyMysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
		End Try
		' The connection is closed whether or not the Try block failed.
		MyMysql.Close(cn)
		Return success
	End Function

	Private Sub mnbtSave_Click(sender As System.Object, e As System.EventArgs) Handles mnbtSave.Click
		' The result is ignored, and the form stays open either way.
		SaveSSHSettings()
	End Sub

	Private Sub btcancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
		Me.Close()
	End Sub

	Private Sub btok_Click(sender As System.Object, e As System.EventArgs) Handles btok.Click
		If SaveSSHSettings() Then
			MessageBox.Show("De SSH connectie gegevens werden bewaard!" & vbCrLf & "Deze instellingen zullen bij de volgende opstart gebruikt worden.",
							"MELDING",
							MessageBoxButtons.OK,
							MessageBoxIcon.Information)
			Me.Close()
		End If
	End Sub

	Private Sub chkPutty_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPutty.CheckedChanged
		Dim bSSHUsePutty As Boolean = Me.chkPutty.Checked
	End Sub
End Class
