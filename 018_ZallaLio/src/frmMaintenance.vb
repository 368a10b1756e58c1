' Maintains reservation records that have no customer (fldcustomer = 0) and that block objects for
' a period of dates. LoadMaintances fills vs with the current records, and selecting a row in vs
' copies its cached cells into the date pickers, object list and remark box. Save writes the
' editor back: it inserts a new row first when needed, then updates the fields and replaces the
' object links. The cReservationid field ties these steps together by recording which record the
' editor shows. Delete only flags rows, so the grid query hides them afterwards.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary


Public Class frmMaintenance
    ''' <summary>
    ''' Zero means the editor holds an unsaved record. It is set by row selection, NewMaintenance
    ''' and the insert in Save. Save uses it to choose between insert and update, and LoadMaintances
    ''' uses it to reselect the matching row.
    ''' </summary>
    Private cReservationid As Int64 = 0
    Dim mysql As New clMySQL
    Dim CM As New clCommon

    ''' <summary>
    ''' Captions change only when _ML is set; otherwise the designer text stays. Errors here are
    ''' reported with False in the third argument, unlike the other handlers.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(780)
                Me.btNew.ToolTipText = _TL(781)
                Me.btSave.ToolTipText = _TL(782)
                Me.btDelete.ToolTipText = _TL(783)
                Me.btPrint.ToolTipText = _TL(784)
                Me.btPreview.ToolTipText = _TL(785)
                Me.Label10.Text = _TL(786)
                Me.Label9.Text = _TL(787)
                Me.Label11.Text = _TL(788)
                Me.Label1.Text = _TL(789)
                Me.vs.Cols("fldbegindate").Caption = _TL(790)
                Me.vs.Cols("fldenddate").Caption = _TL(791)
                Me.vs.Cols("fldobjects").Caption = _TL(792)
                Me.vs.Cols("fldextratext").Caption = _TL(793)
                Me.btok.Text = _TL(794)
                Me.btcancel.Text = _TL(795)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the editor to a blank record running from today to tomorrow. Row 0 is the header row,
    ''' which vs_AfterRowColChange skips, so moving there does not refill the fields.
    ''' </summary>
    Private Sub NewMaintenance()
        Try
            cReservationid = 0
            dtFrom.Value = Now.Date
            dtTill.Value = Now.AddDays(1).Date
            lstObjects.Items.Clear()
            txtRemark.Clear()
            vs.Row = 0
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCalendar_Click(sender As Object, e As EventArgs) Handles btCalendar.Click
        Dim dateFrom, dateTill As Date
        dateFrom = dtFrom.Value
        dateTill = dtTill.Value
        ' The chosen dates are written back only when Selectdates returns True. They are clamped
        ' to the pickers' MinDate/MaxDate because a DateTimePicker rejects a Value outside that
        ' range.
        If CM.Selectdates(dateFrom, dateTill) Then
            If dateFrom < dtFrom.MinDate Then
                dtFrom.Value = dtFrom.MinDate
            Else
                dtFrom.Value = dateFrom
            End If
            If dateTill > dtTill.MaxDate Then
                dtTill.Value = dtTill.MaxDate
            Else
                dtTill.Value = dateTill
            End If
        End If
    End Sub

    Private Sub btSelectObjects_Click(sender As Object, e As EventArgs) Handles btSelectObjects.Click
        CM.SelectObjects(lstObjects, 0, dtFrom.Value, dtTill.Value, Nothing)
    End Sub

    ''' <summary>
    ''' Lists undeleted records with no customer whose end date is today or later, so finished
    ''' periods drop out. Row 0 is the header, so the grid gets RecordCount + 1 rows. Column 4
    ''' caches an AllReservationObjects per row, which the selection handler reads back.
    ''' </summary>
    Private Sub LoadMaintances(dbconn As Connection)

        Try
            vs.Redraw = False

            Dim sql As String
            Dim rs As Recordset
            Dim i As Integer

            sql = " SELECT tblreservation.fldreservationid,tblreservation.fldbegindate, tblreservation.fldenddate, tblreservation.fldextratext" &
                " FROM tblreservation" &
                " WHERE tblreservation.flddeleted = 0" &
                " AND tblreservation.fldcustomer = 0" &
                " AND tblreservation.fldenddate >= '" & Format(Now.Date, "yyyy-MM-dd") & "'" &
                " ORDER BY tblreservation.fldbegindate,tblreservation.fldreservationid;"

            rs = New Recordset

            rs.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            vs.Rows.Count = rs.RecordCount + 1
            i = 1
            Do While Not rs.EOF
                vs(i, 1) = rs.Fields("fldreservationid").Value
                vs(i, 2) = rs.Fields("fldbegindate").Value
                vs(i, 3) = rs.Fields("fldenddate").Value
                vs(i, 4) = New AllReservationObjects(dbconn, rs.Fields("fldreservationid").Value)
                vs(i, 5) = rs.Fields("fldextratext").Value
                ' Reselects the record being edited. For example, if cReservationid is 57 and that
                ' record is the third one read, vs.Row becomes 3.
                If cReservationid = rs.Fields("fldreservationid").Value Then
                    vs.Row = i
                End If
                i = i + 1
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs even when the query fails, so the grid is never left with redraw switched off.
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Passes the window state to MergeToolbar each time the client size changes.
    ''' </summary>
    Private Sub frmMaintenance_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes the merge so the main form's toolstrip does not keep this form's buttons after
    ''' closing.
    ''' </summary>
    Private Sub frmMaintenance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Global.System.Windows.Forms.ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    
    Private Sub frmMaintenance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If VIRTUAL Then
                Me.btPreview.Visible = False
            End If
            translate()
            ' The grid is loaded before NewMaintenance, so the form opens on a blank record while
            ' the list already shows existing ones.
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            LoadMaintances(dbconn)
            NewMaintenance()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Checks availability first, excluding the record itself by cReservationid, and stops with a
    ''' warning if the objects are taken. All errors go to Errorhandler, so callers continue
    ''' afterwards.
    ''' </summary>
    Private Sub Save(dbconn As Connection)
        Try
            Dim common As New clCommon
            Dim ok As Boolean = common.CheckObjectsFree(dbconn, common.ObjectsToList(lstObjects), dtFrom.Value, dtTill.Value, cReservationid)
            If Not ok Then
                MessageBox.Show(IIf(_ML, _TL(796), "De gekozen objecten zijn niet meer vrij gedurende de gevraagde periode!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' A new record is inserted with id 0 and mostly empty fields. Its real id is then read
            ' back, and the full update below fills it in.
            If cReservationid = 0 Then

                Dim sql As String = " insert into tblreservation (fldreservationid,fldyear,flduserid,fldmakedate,flddeleted,fldproducts)values(0," & dtFrom.Value.Year & "," & CurrentUser & ",curdate(),0,'');"
                dbconn.Execute(sql)

                cReservationid = mysql.GetInsertID(dbconn, "")

                Dim rs As New Recordset
                rs.Open(" SELECT max(fldresnr) from tblreservation where fldyear = " & dtFrom.Value.Year & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' Numbers reservations per start year. If the highest fldresnr for that year is
                ' 41, the new record gets 42. If the year has no number yet, MAX returns NULL and
                ' the record gets 1.
                If Not IsDBNull(rs.Fields(0).Value) Then
                    dbconn.Execute("update tblreservation set fldresnr = " & rs.Fields(0).Value + 1 & " where fldreservationid = " & cReservationid & ";")
                Else
                    dbconn.Execute("update tblreservation set fldresnr = 1 where fldreservationid = " & cReservationid & ";")
                End If
                rs.Close()
            End If
            Dim str As String = " update tblreservation" &
                " set fldcustomer = 0" &
                ",fldbegindate = '" & Format(dtFrom.Value.Date, "yyyy-MM-dd") & "'" &
                ",fldenddate = '" & Format(dtTill.Value.Date, "yyyy-MM-dd") & "'" &
                ",fldadults = 0" &
                ",fldchild1 = 0" &
                ",fldchild2 = 0" &
                ",fldchangedate = now()" &
                ",fldextratext = '" & txtRemark.Text.Replace("\", "\\").Replace("'", "\'") & "'" &
                ",fldvoicher = ''" &
                ",fldchangedate = now()"
            str = str & ",fldpreventobject = 0"
            str = str & ",fldinout = 0"
            str = str & ",fldtariffid = 0"
            str = str & ",fldversion = fldversion + 1"
            str = str & ",fldinternetchanged = 1"
            str = str & ",fldstatus = " & 254
            str = str & ",fldtype = 0"
            str = str & ",fldtoid = 0"
            str = str & ",fldlinkedreservationid = " & 0
            str = str & " where fldreservationid = " & cReservationid & ";"

            dbconn.Execute(str)

            str = ""


            ' Builds one tuple per listed object. Record 57 with objects 3 and 8 in section 1
            ' gives "(57,3,1),(57,8,1)".
            For Each item As clReservationObjects In lstObjects.Items
                If str.Length > 0 Then str = str & ","
                str = str & "(" & cReservationid & "," & item.GetID & "," & item.getSection & ")"
            Next
            ' Old links are deleted and the new ones inserted only when at least one object is
            ' listed. An empty list leaves the stored links unchanged.
            If str.Length > 0 Then
                dbconn.Execute("delete from tblreservationobjects where fldreservationid = " & cReservationid & ";")
                dbconn.Execute("insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values" & str)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        NewMaintenance()
    End Sub

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            ' Save and reload share one connection. The reload shows the changes and reselects the
            ' saved row through cReservationid.
            Save(dbconn)
            LoadMaintances(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the editor from the cached grid cells, not from the database. Header row 0 is ignored.
    ''' </summary>
    Private Sub vs_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles vs.AfterRowColChange
        If e.NewRange.r1 > 0 Then
            cReservationid = vs(e.NewRange.r1, 1)
            dtFrom.Value = vs(e.NewRange.r1, 2)
            dtTill.Value = vs(e.NewRange.r1, 3)
            lstObjects.Items.Clear()
            Dim objects As AllReservationObjects = vs(e.NewRange.r1, 4)
            For Each item As clReservationObjects In objects.getObjects
                lstObjects.Items.Add(item)
            Next
            txtRemark.Text = vs(e.NewRange.r1, 5)
        End If
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Try
            If MessageBox.Show(IIf(_ML, _TL(797), "Selectie verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim i As Integer = 0
                ' Walks from the bottom up, so removing a row does not shift the rows still to be
                ' visited.
                For i = vs.Rows.Count - 1 To 1 Step -1
                    If vs.Rows(i).Selected Then
                        Dim dbconn As Connection = mysql.open("", "", "", "", True)
                        ' Soft delete: the row stays in the table but fails LoadMaintances'
                        ' flddeleted = 0 filter from then on.
                        dbconn.Execute("UPDATE tblreservation SET flddeleted = 1 WHERE fldreservationid = " & vs(i, 1) & ";")
                        mysql.Close(dbconn)
                        vs.Rows.Remove(i)
                    End If
                Next
                ' Clears the editor, since the record it showed may have just been removed.
                NewMaintenance()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Sits outside the Try, so the form closes whatever Save did, including when the
        ' availability check stopped it.
        Me.Close()
    End Sub


    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As clPrintPreview = New clPrintPreview()
        ' Differs from btPreview_ButtonClick only by the fourth argument, which is False here and
        ' True there.
        pp.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        ' Prints the form itself rather than the grid.
        pp.PrintForm(Me, True)
    End Sub


    Private Sub btDeleteObject_Click(sender As Object, e As EventArgs) Handles btDeleteObject.Click
        If lstObjects.SelectedIndex > -1 Then
            ' Changes only the list on screen; the database is updated at the next Save, subject
            ' to its rule that an empty list is not written.
            lstObjects.Items.RemoveAt(lstObjects.SelectedIndex)
        End If
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub vs_Click(sender As Object, e As EventArgs) Handles vs.Click

    End Sub
End Class
