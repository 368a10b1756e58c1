' Sets up the planning form: on load it creates the named cell styles of vsPlanning, fills the
' tariff and section pickers from the database, and restores window size, position and options
' from stored register values. On close it writes the size and position back and runs a
' reservation check against the database. On activation it refreshes the planning and keeps the
' grid's scroll position, unless ST1(263) is set; in that case activation skips the refresh and
' load enables tmrrefresh instead. LoadTariff relies on the connection that Load opens and closes
' around it.
Imports JalveRix.clsLibrary
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports ValdeNia.Editor
Imports DormeRex.Exports
Imports JalveRix.Dates
Imports JalveRix.VB6
Imports System.Drawing.Drawing2D
Imports JalveRix
Imports System.Drawing

Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the scroll position before RefreshPlanning rebuilds the grid and restores it
    ''' afterwards, so the user keeps the same view. Any exception while restoring it is caught and
    ''' ignored, so activation still completes.
    ''' </summary>
    Private Sub frmPlanning_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Dim intLeftcol As Integer = vsPlanning.LeftCol
        Dim intTopRow As Integer = vsPlanning.TopRow
        ' Set before the early exit, so the flag shows the form is active even when the refresh is
        ' skipped.
        blnActivated = True
        ' The Finally block in Load uses the same ST1(263) flag to enable tmrrefresh.
        If ST1(263) Then Exit Sub
        RefreshPlanning(False)
        Try
            vsPlanning.LeftCol = intLeftcol
            vsPlanning.TopRow = intTopRow
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPlanning_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every client-size change, including a change of window state, and passes the
        ' current WindowState together with ToolStrip1.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmPlanning_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        blnActivated = False
    End Sub
    Private Sub frmPlanning_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the window geometry under the form's Name. Load reads these same keys back, with
        ' defaults of 1024 by 768 at position 5,5.
        cm.SaveRegister(Me.Name, "top", CStr(Me.Top))
        cm.SaveRegister(Me.Name, "left", CStr(Me.Left))
        cm.SaveRegister(Me.Name, "width", CStr(Me.Width))
        cm.SaveRegister(Me.Name, "height", CStr(Me.Height))

        ' Removes ToolStrip1's items from Mainform.toolstrip, so the main toolbar does not keep
        ' the buttons of a closed form.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)

        ' Declared outside the Try so the Catch can still reach the connection and close it.
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.Open
            Dim common As New clCommon
            ' Runs on every close. Any exception is caught, so the form still closes.
            common.search_wrong_reservations(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            Try
                ' Closes the connection only if it exists and is not already closed. The inner Try
                ' ignores a failure during that close.
                If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
            Catch
            End Try

        End Try

    End Sub
 
    Private Sub frmPlanning_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim stSQL As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Dim lngheight As Long
        Dim lngwidth As Long
        Dim lngTop As Long
        Dim lngleft As Long
        Dim intLastPlanning As Integer
        ' In VIRTUAL mode the preview and clipboard buttons are hidden, btexit is shown and
        ' crosshairs are turned off. If load completes, blnCrossHairs is later overwritten from
        ' the register. Both branches collapse Panel1.
        If VIRTUAL Then
            mnbtnpreview.Visible = False
            blnCrossHairs = False
            btexit.Visible = True
            SplitContainer1.Panel1Collapsed = True
            btCopyToClipboard.Visible = False
            btCopyToClipboardHide.Visible = False
        Else
            SplitContainer1.Panel1Collapsed = True

        End If
        txtFilter.Clear()
        Try
            ' ST1(S1.enplanningPerYear) switches between year selection and free date selection; exactly
            ' one of the two sets of controls is visible.
            If ST1(S1.enplanningPerYear) Then
                cboyear.Text = CStr(Now.Year)
                txtYear.Visible = True
                btSelectYear.Visible = True
                mnbtnSelectDates.Visible = False
            Else
                txtYear.Visible = False
                btSelectYear.Visible = False
                mnbtnSelectDates.Visible = True
            End If
            Translate()
            ' The customer colour query and LoadTariff both use this connection. It is closed
            ' further down, or in Finally if something throws first.
            dbconn = mysql.Open

            Dim CellStyleWeekend As CellStyle
            Dim CellStyleProspect As CellStyle
            Dim CellStyleVoorlopig As CellStyle
            Dim CellStyleDefinitief As CellStyle
            Dim CellStyleAangekomen As CellStyle
            Dim CellStyleBetaald As CellStyle
            Dim CellStyleAangekomenBetaald As CellStyle
            Dim CellStyleAfgewerkt As CellStyle
            Dim CellStyleMaintenance As CellStyle
            Dim CellStyleOnbepaald As CellStyle
            Dim CellStyleRaised As CellStyle
            Dim cellStyleToday As CellStyle
            Dim cellstylevoorbehoud As CellStyle
            Dim cellstylewebpending As CellStyle
            Dim cellstyleTo As CellStyle
            Dim cellstyleToCustomer As CellStyle
            Dim cellstyleSpecial01 As CellStyle
            Dim CellstyleSpecial02 As CellStyle
            Dim CellstyleSpecial03 As CellStyle
            Dim CellstyleSpecial04 As CellStyle
            Dim CellstyleSpecial05 As CellStyle
            Dim CellstyleSpecial06 As CellStyle
            Dim CellstyleSpecial07 As CellStyle
            Dim cellstyleSpecial08 As CellStyle
            Dim CellstyleSpecial09 As CellStyle
            Dim cellstyleSpecial10 As CellStyle
            Dim rs As ADODB.Recordset
            ' Each style is added and then coloured through a lookup by the same name, so the
            ' local CellStyle variables are only assigned, never read. Status colours come from
            ' ReservationStatus at the indices shown.
            CellStyleWeekend = vsPlanning.Styles.Add("weekend")
            vsPlanning.Styles("weekend").BackColor = Color.Red
            cellstyleProspect = vsPlanning.Styles.Add("prospect")
            vsPlanning.Styles("prospect").BackColor = ReservationStatus(0)
            CellStyleVoorlopig = vsPlanning.Styles.Add("voorlopig")
            vsPlanning.Styles("voorlopig").BackColor = ReservationStatus(1)
            CellStyleDefinitief = vsPlanning.Styles.Add("definitief")
            vsPlanning.Styles("definitief").BackColor = ReservationStatus(2)
            cellstyleAangekomen = vsPlanning.Styles.Add("aangekomen")
            vsPlanning.Styles("aangekomen").BackColor = ReservationStatus(3)
            cellstyleBetaald = vsPlanning.Styles.Add("betaald")
            vsPlanning.Styles("betaald").BackColor = ReservationStatus(4)
            cellstyleAangekomenBetaald = vsPlanning.Styles.Add("aangekomen_betaald")
            vsPlanning.Styles("aangekomen_betaald").BackColor = ReservationStatus(5)
            cellstyleAfgewerkt = vsPlanning.Styles.Add("afgewerkt")
            vsPlanning.Styles("afgewerkt").BackColor = ReservationStatus(6)
            cellstyleOnbepaald = vsPlanning.Styles.Add("onbepaald")
            vsPlanning.Styles("onbepaald").BackColor = ReservationStatus(253)


            cellstyleMaintenance = vsPlanning.Styles.Add("maintenance")
            vsPlanning.Styles("maintenance").BackColor = ReservationStatus(254)

            cellstyleRaised = vsPlanning.Styles.Add("raised")
            ' "raised" gets no BackColor here. "today" is coloured a few lines below.
            cellstyleToday = vsPlanning.Styles.Add("today")
            cellstylevoorbehoud = vsPlanning.Styles.Add("voorbehoud")
            vsPlanning.Styles("voorbehoud").BackColor = ReservationStatus(7)
            cellstylewebpending = vsPlanning.Styles.Add("webpending")
            vsPlanning.Styles("webpending").BackColor = ReservationStatus(8)

            vsPlanning.Styles("today").BackColor = Color.Yellow
            cellstyleTo = vsPlanning.Styles.Add("to")
            vsPlanning.Styles("to").BackColor = Color.Silver

            rs = New ADODB.Recordset

            ' Adds one style per undeleted customer whose fldtypecustomer is 3. The style is named
            ' "to" plus the customer id, so customer 42 gets "to42", which is separate from the
            ' plain silver "to" style.
            stSQL = "select fldcustomerid, fldcolor from tblcustomerids where tblcustomerids.flddeleted = 0 and tblcustomerids.fldtypecustomer = " & CStr(3) & ";"
            rs.Open(stSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                cellstyleToCustomer = vsPlanning.Styles.Add(CStr("to" & rs.Fields("fldcustomerid").Value))
                ' A numeric fldcolor is used as an ARGB integer. Any other value falls back to
                ' Color.FromArgb(255), so every such customer still gets a colour.
                If IsNumeric(rs.Fields("fldcolor").Value) Then
                    vsPlanning.Styles("to" & rs.Fields("fldcustomerid").Value).BackColor = Color.FromArgb(CInt(rs.Fields("fldcolor").Value))
                Else
                    vsPlanning.Styles("to" & rs.Fields("fldcustomerid").Value).BackColor = Color.FromArgb(255)
                End If
                rs.MoveNext()
            End While
            rs.Close()
            ' Special01 to Special10 map to ReservationStatus 11 to 20 in order; for example,
            ' Special05 uses index 15.
            CellstyleSpecial01 = vsPlanning.Styles.Add("Special01")
            vsPlanning.Styles("Special01").BackColor = ReservationStatus(11)
            CellstyleSpecial02 = vsPlanning.Styles.Add("Special02")
            vsPlanning.Styles("Special02").BackColor = ReservationStatus(12)
            CellstyleSpecial03 = vsPlanning.Styles.Add("Special03")
            vsPlanning.Styles("Special03").BackColor = ReservationStatus(13)
            CellstyleSpecial04 = vsPlanning.Styles.Add("Special04")
            vsPlanning.Styles("Special04").BackColor = ReservationStatus(14)
            CellstyleSpecial05 = vsPlanning.Styles.Add("Special05")
            vsPlanning.Styles("Special05").BackColor = ReservationStatus(15)
            CellstyleSpecial06 = vsPlanning.Styles.Add("Special06")
            vsPlanning.Styles("Special06").BackColor = ReservationStatus(16)
            CellstyleSpecial07 = vsPlanning.Styles.Add("Special07")
            vsPlanning.Styles("Special07").BackColor = ReservationStatus(17)
            cellstyleSpecial08 = vsPlanning.Styles.Add("Special08")
            vsPlanning.Styles("Special08").BackColor = ReservationStatus(18)
            CellstyleSpecial09 = vsPlanning.Styles.Add("Special09")
            vsPlanning.Styles("Special09").BackColor = ReservationStatus(19)
            cellstyleSpecial10 = vsPlanning.Styles.Add("Special10")
            vsPlanning.Styles("Special10").BackColor = ReservationStatus(20)

            ' LoadTariff adds a blank item before it queries, so index 0 exists even when there
            ' are no tariffs or the query fails.
            LoadTariff(dbconn)
            cbTarief.SelectedIndex = 0
            txtTariff.Text = cbTarief.Text
            cm.LoadSections(cbSections, True)
            ' Restores the last chosen section. A stored index past the end of the list falls back
            ' to 0; for example, a stored 7 with five sections gives 0. A stored -1 passes the
            ' check and leaves no section selected.
            intLastPlanning = CInt(cm.GetRegister(Me.Name, "lastplanning", "0"))
            If intLastPlanning <= cbSections.Items.Count - 1 Then
                cbSections.SelectedIndex = intLastPlanning
            Else
                cbSections.SelectedIndex = 0
            End If

            txtSection.Text = cbSections.Text

            mysql.Close(dbconn)
            ' Reached only when styles and pickers were filled without an exception. An earlier
            ' failure leaves blnLoaded unchanged.
            blnLoaded = True

            lngwidth = CLng(cm.GetRegister(Me.Name, "width", "1024"))
            lngheight = CLng(cm.GetRegister(Me.Name, "height", "768"))
            ' Only a minimum of 250 is enforced on each dimension; for example, a stored 100 by
            ' 900 becomes 250 by 900. Position is restored without any limit.
            If lngwidth < 250 Then lngwidth = 250
            If lngheight < 250 Then lngheight = 250
            Me.Width = CInt(lngwidth)
            Me.Height = CInt(lngheight)


            lngTop = CLng(cm.GetRegister(Me.Name, "top", "5"))
            lngleft = CLng(cm.GetRegister(Me.Name, "left", "5"))
            Me.Top = CInt(lngTop)
            Me.Left = CInt(lngleft)

            ' Copies every item of oCriteria into lstCriteria each time the form loads.
            For Each ltem As lstItem In oCriteria
                lstCriteria.Items.Add(ltem)
            Next

            ' The stored values are "1" or "0" strings converted with CBool. A missing key
            ' defaults to "1", which turns crosshairs and tooltips on.
            blnCrossHairs = CBool(cm.GetRegister(Me.Name, "crosshairs", "1"))
            blnTooltip = CBool(cm.GetRegister(Me.Name, "planningtooltip", "1"))
        Catch ex As Exception
            ' Passes stSQL, the only query text built in this method, so the customer query
            ' appears in the error report when that step fails.
            mysql.Errorhandler(ex.Message, ex.ToString, True, stSQL, 0, False, False)
        Finally
            ' Runs after errors too, so tmrrefresh always follows ST1(263).
            tmrrefresh.Enabled = ST1(263)
            Try
                If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
            Catch
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Expects an open connection. Fills cbTarief with a blank entry and then one entry per
    ''' undeleted tariff that has a row in tbltariffobjects. Each entry's text starts with a letter
    ''' for the tariff type, and its key is the tariff id.
    ''' </summary>
    Private Sub LoadTariff(ByVal dbconn As ADODB.Connection)
        Dim stSQL As String = ""
        Try
            Dim blnHaveTariff As Boolean
            blnHaveTariff = False
            cbTarief.Items.Add(New lstItem(CStr(0), " ", "", 0))
            Dim rs As New ADODB.RecordsetClass
            ' Sorting by type, then fldto, then id keeps entries of one type together. The
            ' subquery takes the trimmed name and first name of the customer's contact whose
            ' fldindex is 0.
            stSQL = "Select fldtariffid,fldtarifftype,fldtariffname,(select trim(concat(fldname,' ',fldfirstname1)) " &
                "from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tbltariffnames.fldto and fldindex = 0) as name from tbltariffnames " &
                "where flddeleted = 0 and tbltariffnames.fldtariffid in (select fldtariffid from tbltariffobjects) order by tbltariffnames.fldtarifftype,tbltariffnames.fldto,tbltariffnames.fldtariffid;"
            rs.Open(stSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                blnHaveTariff = True
                ' A row whose type matches none of the cases adds no item but still sets
                ' blnHaveTariff.
                Select Case rs.Fields("fldtarifftype").Value
                    Case clGlobal.ReservationType.Type_Year
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "J : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_SeaSon
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "S : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_Period
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "P : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_Day
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "D : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_MidWeekEnd
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "M : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Touroperator
                        ' Tour-operator entries also show the name of the index-0 contact of the
                        ' fldto customer.
                        cbTarief.Items.Add(New lstItem(CStr(rs.Fields("fldtariffid").Value), "T : " & rs.Fields("name").Value & " > " & rs.Fields("fldtariffname").Value, "", 0))
                End Select
                rs.MoveNext()
            End While
            rs.Close()
            ' The tariff label, text box and button are shown only if the query returned at least
            ' one row.
            ToolStripLabel3.Visible = blnHaveTariff
            txtTariff.Visible = blnHaveTariff
            btSelectTariff.Visible = blnHaveTariff
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, stSQL, 0, False, False)
        Finally
            ' Copies the combo text even after a failure. Load then selects index 0 and copies the
            ' text again.
            txtTariff.Text = cbTarief.Text
        End Try
    End Sub


End Class
