' Pushes reservation and blocked-object periods from the local database to the web database for
' one web client, as a single batch of SQL statements sent through web.ExecuteExternal.
' SendReservations reads two local settings: a reset flag, and the change date of the last send.
' It then collects changed reservations and current blocks into one string, statement by
' statement. The local connection is closed before the batch goes out. Only after the web side
' accepts the batch is the stored last-send date moved forward, so a failed send is retried from
' the same point next run.
Partial Public Class frmInterface
	Inherits System.Windows.Forms.Form

#Region "SendMethods"
	''' <summary>
	''' The order of statements in sqllijst matters. Cleanup deletes and any reset wipe come first,
	''' then the replace and delete rows, then the purge of stale block rows.
	''' </summary>
	Private Sub SendReservations()
		Dim sql As String = ""
		SetMessage(True, "Versturen reserveringen")
		Dim cn As ADODB.Connection = Nothing
		Try
			cn = mysql.open("", "", "", "", True)
			Dim IsSomethingSended As Boolean = False

			Dim setup As New JalveRix.clSetup
			Dim webclientid As Int64 = setup.getWebClientID(False)

			' A client id of 0 means nothing is read or sent at all.
			If webclientid <> 0 Then
				Dim sqllijst As String = ""
				' Removes rows for this client whose end date lies more than a day in the past.
				sqllijst = "delete from tblreservation where fldclientid = " & webclientid & " AND fldtill < adddate(now(),-1);"

				'Kijken of een reset is uitgevoerd, dan moet alles verstuurd worden
				Dim resetIsDone As Boolean = False
				Dim rsReset As New ADODB.Recordset
				sql = " select fldvalue " & _
					 " from tblsettings1" & _
					 " where fldterminal = 0 and fldid = " & 217 & ";"
				rsReset.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
				If rsReset.EOF = False Then
					If rsReset.Fields("fldvalue").Value = 1 Then
						resetIsDone = True

						' When setting 217 holds 1, a 'Reset' row is logged to tblerrors and the
						' whole web set is rebuilt. Quotes and backslashes in the machine and user
						' names are escaped for the MySQL string literal.
						cn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values" & _
									"(0,now(),'web interface','Reset','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")
					End If
				End If
				rsReset.Close()

				If resetIsDone = True Then
					SetMessage(False, "Reset tarief in webmodule")
					' The statements returned by ResetTariff are appended to the same batch.
					sqllijst &= ResetTariff(cn)

					IsSomethingSended = True
				End If

				'Datum bepalen van het laatste verzit vanuit win naar web
				Dim lastdatereceived As Date = DateSerial(2000, 1, 1)
				sql = " select fldvalue from tblsettings3 where fldterminal = 0 and fldid = " & 112 & ";"
				Dim rs As New ADODB.Recordset
				rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
				If rs.EOF = False Then
					If IsDate(rs.Fields("fldvalue").Value) Then
						lastdatereceived = CDate(rs.Fields("fldvalue").Value)
						' Example: a stored value of 10:00:00 queries changes after 09:55:00, so
						' edits made near the last send are picked up again.
						lastdatereceived = lastdatereceived.AddMinutes(-5) 'Om de kans op mis gaan van refresh te verkleinen.
					End If
				End If
				rs.Close()

				If resetIsDone = True Then
					lastdatereceived = DateSerial(2000, 1, 1)
					' On reset, every row for this client is deleted before the replaces below
					' re-add them. The date of 2000-01-01 makes the query return all reservations
					' that end after today.
					sqllijst &= "delete from tblreservation where fldclientid = " & webclientid & ";"

				End If

				' If no rows are found, this stays equal to lastdatereceived, and the setting is
				' not rewritten. This keeps the 5-minute overlap from shifting the stored date
				' back on every empty run.
				Dim maxlastchangedate As Date = lastdatereceived

				'Laad alle wijzigingen vanuit win naar web van tblobjects fldchangedate
				sql = " select tblreservationobjects.fldobjectid,tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.flddeleted," & _
					  "tblreservation.fldreservationid,tblreservation.fldchangedate,tblreservation.fldyear,tblreservation.fldresnr," & _
					  "(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid) as fldobjectname " & _
					  "from tblreservationobjects " & _
					  "left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid " & _
					  " where tblreservation.fldEnddate > '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldChangedate > '" & Format(lastdatereceived, "yyyy-MM-dd HH:mm:ss") & "' "
				sql &= " and tblreservationobjects.fldobjectid in (select tblobjects.fldobjectid from tblobjects where tblobjects.flddeleted = 0 and tblobjects.fldinternetchanged = 1)"
				' Ascending order means the last row read carries the newest change date, though
				' the maximum is still checked row by row.
				sql &= " order by fldchangedate asc;"

				rs = New ADODB.Recordset
				rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
				If rs.EOF = False Then
					IsSomethingSended = True

					While rs.EOF = False
						'Replace

						If rs.Fields("flddeleted").Value = 0 Then
							' Live reservations are written with replace, so resending the same
							' reservation overwrites its row instead of adding a duplicate.
							sqllijst &= "replace into tblreservation (fldclientid,fldreservationid,fldfrom,fldtill,fldobjectid)values(" & webclientid & "," & rs.Fields("fldreservationid").Value & ",'" & Format(CDate(rs.Fields("fldbegindate").Value), "yyyy-MM-dd") & "','" & Format(CDate(rs.Fields("fldenddate").Value), "yyyy-MM-dd") & "'," & rs.Fields("fldobjectid").Value & ");"
							SetMessage(True, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value & " (" & rs.Fields("fldobjectname").Value & " > " & rs.Fields("fldbegindate").Value & " - " & rs.Fields("fldenddate").Value & ")")
						Else
							'Delete
							sqllijst &= "delete from tblreservation where fldclientid = " & webclientid & " AND fldreservationid = " & rs.Fields("fldreservationid").Value & ";"

							SetMessage(True, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value & " verwijderd van website.")
						End If

						If CDate(rs.Fields("fldchangedate").Value) > maxlastchangedate Then
							maxlastchangedate = CDate(rs.Fields("fldchangedate").Value)
						End If

						rs.MoveNext()
					End While
				End If
				rs.Close()

				'Toevoegen geblokkeerde objecten
				SetMessage(True, "Versturen van geblokkeerde objecten")
				' Blocks that end today or later are resent on every run, with reservation id 0.
				sql = "select fldobjectid,fldbegin,fldend from tblobjectsblocked where fldend >= '" & Format(Now.Date, "yyyy-MM-dd") & "';"
				rs = New ADODB.Recordset
				rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
				While rs.EOF = False
					sqllijst &= "replace into tblreservation (fldclientid,fldreservationid,fldfrom,fldtill,fldobjectid)values(" & webclientid & ",0,'" & Format(CDate(rs.Fields("fldbegin").Value), "yyyy-MM-dd") & "','" & Format(CDate(rs.Fields("fldend").Value), "yyyy-MM-dd") & "'," & rs.Fields("fldobjectid").Value & ");"

					rs.MoveNext()
				End While
				rs.Close()
				IsSomethingSended = True

				' Block rows with id 0 are removed when their fldupdate is more than five seconds
				' before the web server's current time.
				sqllijst &= "delete from tblreservation where fldclientid = " & webclientid & " and fldreservationid = 0 and fldupdate < date_add(now(), interval -5 second); "

				mysql.Close(cn)
				' Set to Nothing so that the Finally block does not close the same connection a
				' second time.
				cn = Nothing
				' The batch goes out on every run, as the blocked periods are resent each time.
				If IsSomethingSended = True Then
					If web.ExecuteExternal(sqllijst, True) = True Then
						Dim cn2 As ADODB.Connection = mysql.open("", "", "", "", True)
						Try
							'Eventuele lastdatereceived aanpassen
							If Not maxlastchangedate = lastdatereceived Then
								' Example: changes at 09:57 and 10:03 store 10:03. The next run
								' then queries from 09:58.
								sql = "UPDATE tblsettings3 set fldvalue = '" & maxlastchangedate & "' WHERE fldterminal = 0 AND fldid = 112;"
								cn2.Execute(sql)
							End If
						Finally
							mysql.Close(cn2)
						End Try

						SetMessage(False, "Querys succesful sended")
					Else
						SetMessage(False, "Error sending querys")
					End If
				End If

			End If

		Catch ex As Exception
			' The last SQL text built is passed along, so the log shows which query was in
			' progress when the error occurred.
			mysql.Errorhandler(ex.Message, ex.ToString, False, sql, 0, False, False)
		Finally
			If cn IsNot Nothing Then mysql.Close(cn)
		End Try
	End Sub

#End Region

End Class
