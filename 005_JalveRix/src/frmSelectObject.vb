''' <summary>
''' A dialog for picking free objects (places) for a reservation period. Search builds one MySQL
''' query from the public date range, the checked sections and criteria, an optional size tolerance,
''' an optional tariff and the chosen sort order. The query drops objects that already have an
''' overlapping reservation, unless that reservation is cReservationid, and the results fill
''' lstObjects. Checking or unchecking rows adds them to or removes them from the shared sObjects
''' list, which Search also uses to re-check earlier picks. Section checks and the sort choice are
''' stored through cm registers and restored on load.
''' </summary>
Public Class frmSelectObject
    ''' <summary>
    ''' Search formats both dates as yyyy-MM-dd and takes the section year from dtBegin only.
    ''' </summary>
    Public dtBegin As Date = Now.Date
    Public dtend As Date = Now.Date
    ''' <summary>
    ''' When greater than zero, this reservation is left out of the conflict test, so objects it
    ''' already holds still appear as free.
    ''' </summary>
    Public cReservationid As Long 'Unique Reservationid for which we're searching an object for.
    Private mysql As New clMySQL
    ''' <summary>
    ''' The current selection: Add skips ids already present, Remove deletes every entry with the
    ''' id, and Search re-checks matching rows after each refresh.
    ''' </summary>
    Public sObjects As New List(Of clsLibrary.clReservationObjects)
    ''' <summary>
    ''' Zero means no tariff restriction is applied.
    ''' </summary>
    Public Tariff As Integer = 0
    ''' <summary>
    ''' Set by the first Search so that chkTariff changes made before any search do not start a
    ''' query.
    ''' </summary>
    Private bln1 As Boolean = False

    Private cm As New clCommon

    ''' <summary>
    ''' One result row shown in lstObjects. Before and After hold the gap in days as text, so a
    ''' missing neighbour reservation shows as empty, e.g. "A1   (-7)" or "A1   (3-12)".
    ''' </summary>
    Private Class sObject
        Private Objectid As Long
        Private Name As String
        Private Section As Integer
        Private Before As String
        Private after As String
        Private lm As Double

        Public Sub New(ByVal lobjectid As Long, ByVal lSection As Long, ByVal lname As String, ByVal lsize As Double, ByVal lBefore As String, ByVal lAfter As String)
            Objectid = lobjectid
            Name = lname
            Section = lSection
            Before = lBefore
            after = lAfter
            lm = lsize
        End Sub

        Public Overrides Function ToString() As String
            Return Name + "   (" + Before + "-" + after + ")"
        End Function

        Public Function getName() As String
            Return Name
        End Function

        Public Function getID() As Long
            Return Objectid
        End Function

        Public Function getSection() As Long
            Return Section
        End Function

        Public Function getBefore() As String
            Return Before
        End Function
        Public Function getAfter() As String
            Return after
        End Function

        Public Function getSize() As Double
            Return lm
        End Function

    End Class

    ''' <summary>
    ''' Replaces captions with _TL texts only when _ML is set; any failure is logged and the form
    ''' keeps its default captions.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(2421)
                btPrint.ToolTipText = _TL(2422)
                btPreview.ToolTipText = _TL(2423)
                btSearch.ToolTipText = _TL(2424)
                ToolStripLabel1.Text = _TL(2425)
                ToolStripLabel2.Text = _TL(2426)
                ToolStripLabel3.Text = _TL(2427)
                Label1.Text = _TL(2428)
                Label2.Text = _TL(2429)
                chkTariff.Text = _TL(2430)
                Label3.Text = _TL(2431)
                Label4.Text = _TL(2432)
                btok.Text = _TL(2433)
                btCancel.Text = _TL(2434)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Enter confirms the dialog the same way as the OK button.
    ''' </summary>
    Private Sub frmSelectObject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Accept()
        End If
    End Sub

    ''' <summary>
    ''' Preview is hidden when VIRTUAL is set. Section checks are restored by list position, so the
    ''' stored states follow the order of Sections.
    ''' </summary>
    Private Sub frmSelectObject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then
            btPreview.Visible = False 'Disable Preview button if we're batch transfering.
        End If
        Translate()
        cbSort.Items.Add(IIf(_ML, _TL(2435), "Reservering voor"))
        cbSort.Items.Add(IIf(_ML, _TL(2436), "Reservering achter"))
        cbSort.Items.Add(IIf(_ML, _TL(2437), "object"))
        Dim i As Integer = 0

        For Each lstSection As clsLibrary.lstItem In Sections
            lstSections.Items.Add(lstSection)
            ' The register key is the form name plus "[section]", with the item index as the value
            ' name and unchecked as the default.
            lstSections.SetItemChecked(i, cm.GetRegister(Me.Name + "[section]", i, 0))
            i += 1
        Next

        For Each lstCriterium As clsLibrary.lstItem In oCriteria
            lstCriteria.Items.Add(lstCriterium)
        Next

        ' Setting SelectedIndex from its initial -1 raises cbSort_SelectedIndexChanged, which runs
        ' the first Search and saves the value back.
        cbSort.SelectedIndex = cm.GetRegister(Me.Name, "objectsort", 0)
        txtSort.Text = cbSort.Text
    End Sub

    ''' <summary>
    ''' The flag passed to PrintForm is False for direct printing and True for the preview.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim lPrint As New clPrintPreview
        lPrint.PrintForm(Me, False)
    End Sub
    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim lPrint As New clPrintPreview
        lPrint.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Runs the whole query on every filter change and rebuilds lstObjects; the cursor shows busy
    ''' until the end, and CPos records the stage reached for the error report.
    ''' </summary>
    Public Sub Search()
        bln1 = True
        Me.Cursor = Cursors.WaitCursor

        Dim lSQL As String = ""
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim CPos As Integer = 0 'Current block of code
        Try
            Dim rObjects As ADODB.Recordset

            ' Objects take their section from tblobjectsections for this year, so a period that
            ' crosses a year boundary uses the begin year.
            Dim iYear As Integer = dtBegin.Year
            lblyear.Text = "(" & iYear & ")"
            lblyear.Visible = True

            ' fldBefore is the number of days from the latest end date on or before dtBegin to
            ' dtBegin, and fldAfter the days from dtend to the earliest begin on or after dtend.
            ' For example, a stay that ends 3 days before dtBegin gives fldBefore = 3. Both are
            ' NULL when there is no such reservation, and deleted or type 8 reservations are
            ' ignored.
            lSQL = _
            " SELECT tblobjects.fldObjectid, fldObjectname,fldobjectsize,fldsection," + _
            "(SELECT DATEDIFF('" + Format(dtBegin, "yyyy-MM-dd") + "',max(fldenddate)) FROM tblreservation " + _
                "LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid " + _
                "WHERE tblreservationobjects.fldobjectid = tblobjects.fldobjectid AND fldenddate <= '" + Format(dtBegin, "yyyy-MM-dd") + "' AND tblreservation.flddeleted = 0 AND tblreservation.fldtype <> 8) as fldBefore," + _
            "(SELECT DATEDIFF(MIN(fldbegindate),'" + Format(dtend, "yyyy-MM-dd") + "') FROM tblreservation " + _
                "LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid " + _
                "WHERE tblreservationobjects.fldobjectid = tblobjects.fldobjectid AND fldbegindate >= '" + Format(dtend, "yyyy-MM-dd") + "' AND tblreservation.fldDeleted = 0 AND tblreservation.fldtype <> 8) as fldAfter," + _
            "tblobjectsections.fldsectionid" + _
            " FROM tblobjects LEFT JOIN tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & iYear & _
            " WHERE fldDeleted = 0 "

            'Build Section section for the query.
            Dim NSections As String = ""
            ' Checked sections are joined with OR; only Unchecked is skipped, so Indeterminate
            ' counts as checked. With none checked, no section filter is added.
            For i = 0 To lstSections.Items.Count - 1
                If Not lstSections.GetItemCheckState(i) = CheckState.Unchecked Then
                    If NSections.Length > 0 Then
                        NSections = NSections + " OR "
                    End If
                    Dim lstSection As clsLibrary.lstItem = lstSections.Items(i)
                    NSections = NSections + "tblobjectsections.fldsectionid = " & lstSection.GetID
                End If
            Next
            If NSections.Length > 0 Then
                lSQL = lSQL & " AND (" + NSections + ")"
            End If

            CPos = 10
            Dim NCriteria As String = ""
            ' Each checked criterion adds its own EXISTS, so an object must be linked to every
            ' checked criterion, not just one.
            For i = 0 To lstCriteria.Items.Count - 1
                If Not lstCriteria.GetItemCheckState(i) = CheckState.Unchecked Then
                    Dim lstCriterium As clsLibrary.lstItem = lstCriteria.Items(i)
                    lSQL = lSQL + " AND EXISTS ( SELECT fldobjectid from tblobjectlinked where tblobjects.fldobjectid = tblobjectlinked.fldobjectid and fldlinkedid = " & lstCriterium.GetID & ")"
                End If
            Next

            ' A tolerance of 0 requires an exact size; otherwise the range is inclusive, e.g. size
            ' 10 with nupT 2 gives 8 to 12. InvariantCulture keeps a dot as the decimal separator
            ' in the SQL.
            If IsNumeric(txtsize.Text) Then
                Dim objsize As Double = txtsize.Text
                If nupT.Value = 0 Then
                    lSQL = lSQL & " AND tblobjects.fldobjectsize = " & objsize.ToString(Globalization.CultureInfo.InvariantCulture) & " "
                Else
                    lSQL = lSQL & " AND tblobjects.fldobjectsize >= " & (objsize - nupT.Value).ToString(Globalization.CultureInfo.InvariantCulture) & " AND tblobjects.fldobjectsize <= " & (objsize + nupT.Value).ToString(Globalization.CultureInfo.InvariantCulture) & " "
                End If
            End If
            CPos = 20
            'build subquery
            Dim NbeginenEindleegObjecten As String = " AND tblreservation.flddeleted = 0 AND tblreservation.fldtype <> 8 AND tblreservation.fldreservationid > 0"
            If cReservationid > 0 Then
                NbeginenEindleegObjecten = NbeginenEindleegObjecten & " AND tblreservation.fldreservationid <> " & cReservationid
            End If

            ' Strict comparisons mean a reservation ending on dtBegin or starting on dtend is no
            ' conflict, so back-to-back bookings are allowed.
            lSQL = lSQL + " AND NOT EXISTS ( SELECT fldobjectid from tblreservationobjects LEFT JOIN tblreservation ON tblreservationobjects.fldreservationid = tblreservation.fldreservationid  WHERE fldbegindate < '" + Format(dtend, "yyyy-MM-dd") + "' AND fldenddate > '" & Format(dtBegin, "yyyy-MM-dd") & "' " + NbeginenEindleegObjecten + " AND tblobjects.fldobjectid = tblreservationobjects.fldobjectid GROUP BY tblreservationobjects.fldobjectid )"

            'Limit query if there's a tariff selected.
            If chkTariff.Visible And chkTariff.Checked And Tariff <> 0 Then

                Dim rTariff As New ADODB.Recordset
                rTariff.Open(" SELECT count(fldobjectid) from tbltariffobjects where fldtariffid = " & Tariff & ";", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
                If rTariff.Fields(0).Value > 0 Then
                    lSQL = lSQL & " and tblobjects.fldobjectid IN (select fldobjectid from tbltariffobjects where fldtariffid = " & Tariff & ")"
                Else
                    chkTariff.Visible = False
                End If
                rTariff.Close()
            End If

            CPos = 30
            ' Ascending order puts NULL gaps first in MySQL. An index outside 0 to 2 adds no ORDER
            ' BY.
            If cbSort.SelectedIndex = 0 Then
                lSQL = lSQL + " ORDER BY fldbefore,fldafter,fldsort;"
            ElseIf cbSort.SelectedIndex = 1 Then
                lSQL = lSQL + " ORDER BY fldafter,fldbefore,fldsort;"
            ElseIf cbSort.SelectedIndex = 2 Then
                lSQL = lSQL + " ORDER BY fldSORT;"
            End If

            lstObjects.SuspendLayout()
            lstObjects.Items.Clear()
            rObjects = New ADODB.Recordset
            rObjects.Open(lSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            txtqty.Text = rObjects.RecordCount
            While Not rObjects.EOF
                ' Rows with no section for the year, which the LEFT JOIN leaves NULL, are not
                ' listed.
                If Not IsDBNull(rObjects.Fields("fldsectionid").Value) Then
                    ' Prefixing with "" turns a NULL gap into an empty string rather than DBNull.
                    lstObjects.Items.Add(New sObject(rObjects.Fields("fldobjectid").Value, rObjects.Fields("fldsectionid").Value, rObjects.Fields("fldobjectname").Value, rObjects.Fields("fldobjectsize").Value, "" & rObjects.Fields("fldbefore").Value, "" & rObjects.Fields("fldafter").Value))
                End If
                rObjects.MoveNext()
            End While
            rObjects.Close()
            CPos = 40
            ' SetItemChecked does not raise SelectedIndexChanged, so re-checking earlier picks
            ' does not call Add again.
            For Each lObject As clsLibrary.clReservationObjects In sObjects
                For i = 0 To lstObjects.Items.Count - 1
                    If DirectCast(lstObjects.Items(i), sObject).getID = lObject.GetID Then
                        lstObjects.SetItemChecked(i, True)
                        Exit For
                    End If
                Next

            Next
            lstObjects.ResumeLayout()
        Catch ex As Exception
            ' The SQL text and the CPos stage (0, 10, 20, 30 or 40) are passed along to help
            ' locate where the search failed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "" & lSQL & "region = " & CPos, 0, False, False)
        Finally
            ' The connection is closed whether or not the query succeeded.
            mysql.Close(cn)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Ignores an object whose id is already selected; the new entry keeps the object's id, section
    ''' and name, with 0 as the last argument.
    ''' </summary>
    Private Sub Add(ByVal lObject As sObject)
        For Each lCurrentobject As clsLibrary.clReservationObjects In sObjects
            If lCurrentobject.GetID = lObject.getID Then
                Exit Sub
            End If
        Next
        sObjects.Add(New clsLibrary.clReservationObjects(lObject.getID, lObject.getSection, lObject.getName, 0))
        txtselected.Text = sObjects.Count
    End Sub

    ''' <summary>
    ''' Iterates backwards so RemoveAt does not shift unvisited entries, which lets duplicates be
    ''' removed in one pass.
    ''' </summary>
    Private Sub Remove(ByVal lObject As sObject)
        Dim ObjectID As Long = lObject.getID
        For i = sObjects.Count - 1 To 0 Step -1
            Dim lCurrentobject As clsLibrary.clReservationObjects = sObjects(i)
            If lCurrentobject.GetID = ObjectID Then
                sObjects.RemoveAt(i)
            End If
        Next
        txtselected.Text = sObjects.Count
    End Sub

    ''' <summary>
    ''' Searches first, then stores the index, so the saved sort is the one just used.
    ''' </summary>
    Private Sub cbSort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSort.SelectedIndexChanged
        Try
            Search()
            cm.SaveRegister(Me.Name, "objectsort", cbSort.SelectedIndex)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Any state other than Unchecked (Checked or Indeterminate) is non-zero and adds the row;
    ''' Unchecked removes it from sObjects.
    ''' </summary>
    Private Sub lstObjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstObjects.SelectedIndexChanged
        If lstObjects.GetItemCheckState(lstObjects.SelectedIndex) Then
            Add(CType(lstObjects.SelectedItem, sObject))
        Else
            Remove(CType(lstObjects.SelectedItem, sObject))
        End If
    End Sub

    ''' <summary>
    ''' Stores the check state of the selected section under its index, then searches with the new
    ''' filter.
    ''' </summary>
    Private Sub lstSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedIndexChanged
        Try
            Dim lSelected As Integer = lstSections.SelectedIndex
            cm.SaveRegister(Me.Name + "[section]", lSelected, lstSections.GetItemChecked(lSelected))
            Search()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub lstCriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCriteria.SelectedIndexChanged
        Try
            Search()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' Only searches after a first Search has run.
    ''' </summary>
    Private Sub chkTariff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTariff.CheckedChanged
        If bln1 Then
            Search()
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Accept()
    End Sub

    Private Sub Accept()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Setting SelectedItem raises cbSort_SelectedIndexChanged when the choice changes, which runs
    ''' Search and saves the new sort; a cancelled selection returns Nothing and changes nothing.
    ''' </summary>
    Private Sub btSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSort.Click
        Dim strSort As String = cm.SelectFromList(cbSort)?.ToString
        If Not IsNothing(strSort) Then
            txtSort.Text = strSort
            cbSort.SelectedItem = strSort
        End If
    End Sub

End Class
