' Shows, edits and settles the guarantee registrations in tblguarantees, either for one
' reservation or for all non-deleted reservations of one customer. LoadForReservation or
' LoadForCustomer stores the id, builds a query and hands it to LoadGuarantee, which fills the
' grid; Reload later repeats whichever load applies after each change. Grid edits only recompute
' totals and raise blnChanged, and Save then writes every row back. Paying back inserts a mirrored
' row with negated quantity and marks the source row validated, whose flag the grid keeps in each
' row's UserData. A stored "validated" setting decides whether rows that were already paid back
' are listed.
#Region "Imports"

Imports JalveRix
Imports JalveRix.clGlobal
Imports C1.Win.C1FlexGrid

#End Region

Public Class frmGuarantee

#Region "Declarations"

    ''' <summary>
    ''' Set by LoadForReservation; 0 means no reservation. Reload checks it before CurrentCustomer,
    ''' and btNew and btToCalculation refuse to work while it is 0.
    ''' </summary>
    Public CurrentReservation As Long = 0
    ''' <summary>
    ''' Set by LoadForCustomer; 0 means no customer. Reload uses it only when CurrentReservation is
    ''' 0.
    ''' </summary>
    Public CurrentCustomer As Long = 0
    ''' <summary>
    ''' Set from outside; together with ST1(212) it makes btOK and Button1 pay back every open row
    ''' before saving.
    ''' </summary>
    Public CheckOut As Boolean = False
    Private mysql As New JalveRix.clMySQL
    Private Cm As New JalveRix.clCommon
    Private pr As New Procedures
    ''' <summary>
    ''' Raised by vs_AfterEdit and cleared by Save, so Save only runs its UPDATE statements after a
    ''' grid edit.
    ''' </summary>
    Private blnChanged As Boolean = False
    ''' <summary>
    ''' Stays False until the end of frmGuarantee_Load, so chkValidated_CheckedChanged neither
    ''' stores the setting nor reloads while Load sets the checkbox.
    ''' </summary>
    Private blnLoaded As Boolean = False

#End Region

#Region "Functions, subs"

    Private Sub Translate()
        Try

            ' Without _ML the captions set in the designer remain.
            If _ML Then
                Me.Text = _TL(1934)                 'Waarborgen
                btNew.ToolTipText = _TL(1935)       'Nieuwe waarborg
                VerrekeningToolStripMenuItem.Text = _TL(1936)           'Verrekening
                VerrekeningEnergieToolStripMenuItem.Text = _TL(1937)    'Verrekening energie
                btSave.ToolTipText = _TL(1938)      'Bewaren
                btDelete.ToolTipText = _TL(1939)    'Waarborg registratie verwijderen
                btPayBack.ToolTipText = _TL(1940)   'Waarborgen terug betalen
                btPayBackAll.ToolTipText = _TL(1941)    'Alle waarborgen terug betalen
                btPrint.ToolTipText = _TL(1942)     'Afdrukken
                btPreview.ToolTipText = _TL(1943)   'Afdrukvoorbeeld
                btToCalculation.ToolTipText = _TL(1944) 'Waarborg op de berekening van de reservering plaatsen
                vs.Cols("flddatetime").Caption = _TL(1945)          'Datum
                vs.Cols("flddescription").Caption = _TL(1946)       'Omschrijving
                vs.Cols("fldqty").Caption = _TL(1947)           'Aantal
                vs.Cols("fldprice").Caption = _TL(1948)         'Prijs
                vs.Cols("subtotal").Caption = _TL(1949)         'Bedrag
                vs.Cols("fldextratext").Caption = _TL(1950)     'Toelichting
                vs.Cols("fldpay").Caption = _TL(1951)           'Betalingswijze
                vs.Cols("reservation").Caption = _TL(1952)      'Reservering
                Label1.Text = _TL(1953)             'Totaal waarborgen
                chkValidated.Text = _TL(1954)       'Toon gevalideerde registraties
                Button1.Text = _TL(1955)            'OK
                btOK.Text = _TL(1956)               'OK
                btCancel.Text = _TL(1957)           'Sluiten
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal: backslashes are doubled first,
    ''' then quotes get a backslash, so O'Brien becomes O\'Brien. Nothing or DBNull gives an empty
    ''' string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("\", "\\").Replace("'", "\'")
    End Function

    Public Sub LoadForReservation(ByVal dbconn As ADODB.Connection, ByVal lReservation As Long)
        Try
            ' The reservation column is hidden because every row belongs to the one reservation
            ' being shown.
            vs.Cols("reservation").Visible = False
            Dim total As Double = 0
            CurrentReservation = lReservation
            Dim sql As String = " SELECT fldyear,fldresnr , (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts " & _
                                "where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) as name " & _
                                "from tblreservation where fldreservationid = " & CurrentReservation & ";"
            Dim rs As New ADODB.Recordset
            rs.Open(sql, dbconn)
            If Not rs.EOF Then
                ' Title becomes the reservation year, number and the name of the customer contact
                ' with fldindex 0; it stays unchanged when the reservation is not found.
                Me.Text = "Waarborgen voor reservering " & rs.Fields("fldyear").Value & _
                          ", " & rs.Fields("fldresnr").Value & _
                          "   (" & rs.Fields("name").Value & ")"
            End If
            rs.Close()

            ' The subqueries add product description, pay method text, and reservation year and
            ' number, which LoadGuarantee needs to build the grid cells.
            sql = "SELECT fldid, fldproductid,(select flddescription from tblproducts " & _
                "where tblproducts.fldproductid = tblguarantees.fldproductid) as flddescription,fldqty," & _
                "fldprice,fldfreetext,flddatetime,(fldqty*fldprice) as subtotal," & _
                "(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblguarantees.fldpayid) as method," & _
                "tblguarantees.fldreservationid, (select fldyear from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldyear," & _
                "(select fldresnr from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldresnr," & _
                "tblguarantees.fldguarantee,tblguarantees.fldvalidated " & _
                "from tblguarantees where fldreservationid = " & CurrentReservation & " "
            ' Unless the stored "validated" setting is on, rows that were already paid back
            ' (fldvalidated = 1) are left out.
            If Not CBool(Cm.GetRegister(Me.Name, "validated", 0)) Then
                sql &= " AND fldvalidated = 0 "
            End If
            sql &= " ORDER BY flddatetime;"
            LoadGuarantee(dbconn, sql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' New registrations need a reservation, so btNew is enabled in this mode even after a
            ' failure.
            btNew.Enabled = True
        End Try
    End Sub

    Public Sub LoadForCustomer(ByVal dbconn As ADODB.Connection, ByVal lcustomer As Long)
        Try
            ' Rows can come from several reservations here, so the column showing year and number
            ' is shown.
            vs.Cols("reservation").Visible = True
            Dim total As Double = 0
            CurrentCustomer = lcustomer
            Dim sql As String = " select trim(concat(fldname,' ',fldfirstname1))as name from tblcustomercontacts" & _
                                " where tblcustomercontacts.fldcustomerid = " & CurrentCustomer & " and tblcustomercontacts.fldindex = 0;"
            Dim rs As New ADODB.Recordset
            rs.Open(sql, dbconn)
            If Not rs.EOF Then
                Me.Text = IIf(clGlobal._ML, clGlobal._TL(1958), "Waarborgen voor klant ") & _
                          " " & rs.Fields("name").Value
            End If
            rs.Close()
            sql = "SELECT fldid,fldproductid, (select flddescription from tblproducts" & _
                            " where tblproducts.fldproductid = tblguarantees.fldproductid) as flddescription,fldqty," & _
                            "fldprice,fldfreetext,flddatetime,(fldqty*fldprice) as subtotal," & _
                            " (select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblguarantees.fldpayid) as method," & _
                            " tblguarantees.fldreservationid, (select fldyear from tblreservation" & _
                            " where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldyear," & _
                            " (select fldresnr from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldresnr," & _
                            " tblguarantees.fldguarantee,tblguarantees.fldvalidated " & _
                            "from tblguarantees where fldreservationid IN (SELECT fldreservationid from tblreservation" & _
                            " where fldcustomer = " & CurrentCustomer & " AND tblreservation.flddeleted = 0) "
            If Not CBool(Cm.GetRegister(Me.Name, "validated", 0)) Then
                sql &= " AND fldvalidated = 0 "
            End If
            sql &= " ORDER BY flddatetime;"
            LoadGuarantee(dbconn, sql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' btNew is disabled in customer mode, where no single reservation is current.
            btNew.Enabled = False
        End Try
    End Sub

    Private Sub LoadGuarantee(ByVal dbconn As ADODB.Connection, ByVal sql As String)
        Try
            Dim total As Double = 0
            Dim rs As New ADODB.Recordset
            rs.Open(sql, dbconn)
            ' Row 0 is the header, so data rows run from 1 to RecordCount.
            vs.Rows.Count = rs.RecordCount + 1
            Dim r As Integer = 1
            Do Until rs.EOF
                vs.Item(r, "flddatetime") = rs.Fields("flddatetime").Value
                ' The description cell holds a list item carrying the product id; the payback and
                ' calculation actions read that id back from column 1 with GetID.
                vs.Item(r, "flddescription") = New clsLibrary.lstItem(rs.Fields("fldproductid").Value, rs.Fields("flddescription").Value, "", 0)
                vs.Item(r, "fldqty") = rs.Fields("fldqty").Value
                vs.Item(r, "fldprice") = rs.Fields("fldprice").Value
                vs.Item(r, "subtotal") = rs.Fields("subtotal").Value
                vs.Item(r, "fldextratext") = rs.Fields("fldfreetext").Value
                vs.Item(r, "fldid") = rs.Fields("fldid").Value
                vs.Item(r, "fldpay") = rs.Fields("method").Value
                ' The reservation cell carries the reservation id for the payback inserts and
                ' shows "year, number" as text.
                vs.Item(r, "reservation") = New clsLibrary.lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "", 0)
                ' UserData keeps fldvalidated; the payback actions only act on rows where it is 0.
                vs.Rows(r).UserData = rs.Fields("fldvalidated").Value
                ' Total includes validated rows when they are listed, so a paid-back pair with
                ' quantities 2 and -2 at price 50 adds 100 and -100 and nets to 0.
                total += rs.Fields("subtotal").Value
                r += 1
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AutoSizeCols()
            vs.Redraw = True
            txtTotal.Text = Cm.GetCurformat(total)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql)
        End Try
    End Sub

    ''' <summary>
    ''' Column 4 (subtotal) is recomputed as column 2 (quantity) times column 3 (price), e.g. 3 x 25
    ''' = 75, then the whole grid is summed again for the total.
    ''' </summary>
    Private Sub vs_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        vs.Item(e.Row, 4) = vs.Item(e.Row, 2) * vs.Item(e.Row, 3)
        Dim r As Integer
        Dim total As Double = 0
        For r = 1 To vs.Rows.Count - 1
            total += vs.Item(r, 4)
        Next
        txtTotal.Text = Cm.GetCurformat(total)
        ' Marks the grid so the next Save writes the rows back.
        blnChanged = True
    End Sub

    Private Sub vs_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        ' Only quantity (2), price (3), explanation (5) and pay method (7) can be edited; columns
        ' are chosen by the left edge of the new selection.
        If e.NewRange.c1 = 2 Or e.NewRange.c1 = 3 Or e.NewRange.c1 = 5 Or e.NewRange.c1 = 7 Then
            vs.AllowEditing = True
        Else
            vs.AllowEditing = False
        End If
    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        If MsgBox("Weet u zeker dat U de geselecteerde waarborg registratie wilt verwijderen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
            Dim r As Integer = 0
            Dim conn As ADODB.Connection = mysql.open
            ' Walks from the bottom up so removing a row does not shift the rows still to be
            ' checked.
            For r = vs.Rows.Count - 1 To 1 Step -1
                If vs.Rows(r).Selected Then
                    ' Column 6 holds fldid, the key of the stored registration.
                    conn.Execute(" delete from tblguarantees where fldid = " & vs(r, 6) & ";")
                    vs.Rows.Remove(r)
                End If
            Next
            ' Reloads from the database so the grid and total match what remains.
            Reload(conn)
            mysql.Close(conn)
        End If
    End Sub

    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try
            ' Puts the checkbox back in line with the stored setting before writing.
            If CDbl(Cm.GetRegister(Me.Name, "validated", 0)) = 1 Then
                chkValidated.Checked = True
            Else
                chkValidated.Checked = False
            End If
            If blnChanged Then
                Dim sql As String
                sql = ""
                Dim r As Integer = 0
                ' Every data row is written, not only edited ones; Str uses a dot as decimal
                ' separator and Trim drops the leading space Str gives positive numbers, so 12.5
                ' becomes "12.5".
                For r = 1 To vs.Rows.Count - 1
                    sql = " UPDATE tblguarantees set fldqty = " & Trim(Str(vs.Item(r, 2))) & ",fldprice = " & Trim(Str(vs.Item(r, 3))) & _
                          ",fldfreetext = '" & SqlText(vs(r, 5)) & "',fldpayid = " & pr.GetPayID(vs(r, 7)) & " WHERE fldid = " & vs(r, 6) & ";"
                    dbconn.Execute(sql)
                Next
                blnChanged = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Form stuff"

#Region "Form move, load, ..."

    Private Sub frmGuarantee_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DragLeave
        Cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes the toolbar merge into the main form's toolstrip so its buttons do not stay there
    ''' after the form closes.
    ''' </summary>
    Private Sub frmGuarantee_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmGuarantee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
        Dim stringList As String
        stringList = ""
        ' Builds a pipe-separated list such as "Cash|Card" from the pay method descriptions; this
        ' becomes the drop-down of column 7.
        For Each paymethod As JalveRix.clsLibrary.lstItem In clGlobal.PayMethodes
            If stringList.Length > 0 Then stringList &= "|"
            stringList &= paymethod.GetDescription
        Next
        vs.Cols(7).ComboList = stringList
        vs.Styles.Alternate.BackColor = Color.LightYellow
        ' Setting the checkbox here does not trigger a reload because blnLoaded is still False.
        If CBool(Cm.GetRegister(Me.Name, "validated", 0)) Then
            chkValidated.Checked = True
        End If
        btDelete.Enabled = clGlobal.ST1(210)
        blnLoaded = True
    End Sub

    Private Sub btNew_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.ButtonClick
        Try
            ' Guarantees are always tied to a reservation, so nothing is inserted without one.
            If CurrentReservation > 0 Then
                ' In VIRTUAL mode the form is hidden while the product selection is open and shown
                ' again afterwards.
                If clGlobal.VIRTUAL Then
                    Me.Visible = False
                End If
                Dim Products As List(Of Long)
                Products = Cm.SelectProducts(clGlobal.enTypeProduct.GUARANTEE)
                If clGlobal.VIRTUAL Then
                    Me.Visible = True
                End If
                If Products.Count > 0 Then
                    Dim dbconn As ADODB.Connection = mysql.open
                    For Each Product As Long In Products
                        ' Each chosen product gets one row with quantity 1, the product's default
                        ' price, pay id 1 and fldvalidated 0, stamped with the current user and
                        ' terminal.
                        Dim sql As String = " insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated," & _
                                            "fldpayid,fldfreetext,flddatetime,flduserid,fldterminal)values(0," & CurrentReservation & "," & Product & ",1,(select flddefaultprice from tblproducts where fldproductid = " & Product & "),0,0,1,'',now()," & clGlobal.CurrentUser & "," & clGlobal.intTerminal & ");"
                        dbconn.Execute(sql)
                    Next
                    Reload(dbconn)
                    mysql.Close(dbconn)
                End If
            Else
                MsgBox(IIf(_ML, _TL(1959), "Geen reservering!"), MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reservation mode wins when both ids are set; with neither set nothing is loaded.
    ''' </summary>
    Private Sub Reload(ByVal dbconn As ADODB.Connection)
        If CurrentReservation > 0 Then
            LoadForReservation(dbconn, CurrentReservation)
        ElseIf CurrentCustomer > 0 Then
            LoadForCustomer(dbconn, CurrentCustomer)
        End If
    End Sub

    Private Sub btPayBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPayBack.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            ' Pending grid edits are saved first so the database and the values copied into the
            ' mirrored rows agree.
            Save(dbconn)
            Dim r As Integer = 0
            Dim sql As String = ""
            Dim fldid As Long
            For r = 1 To vs.Rows.Count - 1
                If vs.Rows(r).Selected Then
                    ' Only rows not yet paid back (UserData 0) are mirrored; others give a message
                    ' per row.
                    If vs.Rows(r).UserData = 0 Then
                        If sql.Length > 0 Then sql &= ","
                        ' The mirrored row keeps reservation, product, price, pay method and text
                        ' but negates the quantity, so quantity 2 at price 50 adds a row of -2 x
                        ' 50 = -100, and it is stored already validated.
                        sql += "(0," & CType(vs.Item(r, "reservation"), JalveRix.clsLibrary.lstItem).GetID & "," & _
                            CType(vs.Item(r, 1), JalveRix.clsLibrary.lstItem).GetID & "," & _
                         Trim(Str(vs.Item(r, 2) * -1)) & "," & _
                         Trim(Str(vs.Item(r, 3))) & _
                         ",0,1," & pr.GetPayID(vs(r, 7)) & ",'" & SqlText(vs(r, 5)) & "',now()," & clGlobal.CurrentUser & ")"

                        fldid = vs(r, "fldid")
                        ' The source row is marked validated right away, before the combined
                        ' insert runs.
                        dbconn.Execute("update tblguarantees set fldvalidated = 1 where fldid = " & fldid & ";")
                    Else
                        MsgBox(IIf(_ML, _TL(1960), "Deze registratie werd reeds terug betaald!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    End If
                End If
            Next
            ' All mirrored rows go into one multi-row INSERT, and the grid is only reloaded when
            ' at least one row was paid back.
            If sql.Length > 0 Then
                sql = "insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated," & _
                                            "fldpayid,fldfreetext,flddatetime,flduserid)values" & sql & ";"
                dbconn.Execute(sql)
                Reload(dbconn)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim prpv As New clPrintPreview
        prpv.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim prpv As New clPrintPreview
        prpv.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim prview As New clPrintPreview
        prview.PrintForm(Me)
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub frmGuarantee_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        CenterToParent()
    End Sub

#End Region

    Private Sub chkValidated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkValidated.CheckedChanged
        If blnLoaded Then
            If chkValidated.Checked Then
                Cm.SaveRegister(Me.Name, "validated", 1)
            Else
                Cm.SaveRegister(Me.Name, "validated", 0)
            End If
            Dim dbconn As ADODB.Connection = mysql.open
            Reload(dbconn)
            mysql.Close(dbconn)
        End If
    End Sub

    Private Sub btPayBackAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPayBackAll.Click
        PayBackAll()

    End Sub

    ''' <summary>
    ''' Same as btPayBack_Click but for every row that is not yet paid back, regardless of
    ''' selection, and without messages for rows already paid back.
    ''' </summary>
    Private Sub PayBackAll()
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            Save(dbconn)
            Dim r As Integer = 0
            Dim sql As String = ""
            Dim fldid As Long
            For r = 1 To vs.Rows.Count - 1
                If vs.Rows(r).UserData = 0 Then
                    If sql.Length > 0 Then sql &= ","
                    sql += "(0," & CType(vs.Item(r, "reservation"), JalveRix.clsLibrary.lstItem).GetID & "," & _
                        CType(vs.Item(r, 1), JalveRix.clsLibrary.lstItem).GetID & "," & _
                     Trim(Str(vs.Item(r, 2) * -1)) & "," & _
                     Trim(Str(vs.Item(r, 3))) & _
                     ",0,1," & pr.GetPayID(vs(r, 7)) & ",'" & SqlText(vs(r, 5)) & "',now()," & clGlobal.CurrentUser & ")"
                    fldid = vs(r, "fldid")
                    dbconn.Execute("update tblguarantees set fldvalidated = 1 where fldid = " & fldid & ";")
                End If
            Next
            If sql.Length > 0 Then
                sql = "insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated," & _
                                            "fldpayid,fldfreetext,flddatetime,flduserid)values" & sql & ";"
                dbconn.Execute(sql)
                Reload(dbconn)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' With ST1(212) and CheckOut set, every open guarantee is paid back before closing.
            If (clGlobal.ST1(212) And CheckOut) Then
                PayBackAll()
            End If
            Dim dbconn As ADODB.Connection = mysql.open
            Save(dbconn)
            mysql.Close(dbconn)
            If CurrentReservation > 0 Then
                Dim prev As New clPrintPreview
                ' A ticket is printed only in reservation mode.
                prev.TicketWarranty(CurrentReservation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        ' Outside the Try, so the dialog closes with OK even when saving or printing failed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btToCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btToCalculation.Click
        Try
            If CurrentReservation > 0 Then
                Dim dbconn As ADODB.Connection = mysql.open
                Save(dbconn)
                Dim r As Integer = 0
                Dim rs As ADODB.Recordset
                Dim sql As String = ""
                Dim sqlcalc As String = ""
                Dim fldid As Long
                Dim intSeq As Integer = 1

                ' New calculation lines are numbered after the highest existing sequence: with max
                ' 4 the first becomes 5 and the next 6; with no lines (NULL) numbering starts at
                ' 1.
                sql = "select max(fldsequence) from tblreservationproducts where fldreservationid = " & CurrentReservation & ";"
                rs = New ADODB.Recordset
                rs.Open(sql, dbconn)
                If Not IsDBNull(rs.Fields(0).Value) Then
                    intSeq += rs.Fields(0).Value
                End If
                rs.Close()

                sql = ""
                For r = 1 To vs.Rows.Count - 1
                    If vs.Rows(r).Selected Then
                        ' Each selected open row is paid back with a negated copy, as in
                        ' btPayBack_Click, and also added as a reservation product line.
                        If vs.Rows(r).UserData = 0 Then
                            If sql.Length > 0 Then sql &= ","
                            sql += "(0," & CType(vs.Item(r, "reservation"), JalveRix.clsLibrary.lstItem).GetID & "," & _
                                CType(vs.Item(r, 1), JalveRix.clsLibrary.lstItem).GetID & "," & _
                             Trim(Str(vs.Item(r, 2) * -1)) & "," & _
                             Trim(Str(vs.Item(r, 3))) & _
                             ",0,1," & pr.GetPayID(vs(r, 7)) & ",'" & SqlText(vs(r, 5)) & "',now()," & clGlobal.CurrentUser & ")"

                            fldid = vs(r, "fldid")
                            dbconn.Execute("update tblguarantees set fldvalidated = 1 where fldid = " & fldid & ";")

                            If sqlcalc.Length > 0 Then sqlcalc &= ","
                            ' The calculation line uses the product id, the description from
                            ' tblproducts, 1 for fldnights, and the original positive quantity and
                            ' price, with the last three values 0.
                            sqlcalc += "(" & CurrentReservation & "," & intSeq & "," & _
                                        CType(vs.Item(r, 1), JalveRix.clsLibrary.lstItem).GetID & "," & _
                                        "(select flddescription from tblproducts where fldproductid = " & CType(vs.Item(r, 1), JalveRix.clsLibrary.lstItem).GetID & ")," & _
                                        "1," & _
                                        Trim(Str(vs.Item(r, 2))) & "," & _
                                        Trim(Str(vs.Item(r, 3))) & ",0,0,0)"

                            intSeq += 1
                        Else
                            MsgBox("Deze registratie werd reeds terug betaald!", MsgBoxStyle.Information, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
                        End If
                    End If
                Next
                ' Both lists gain entries in the same step, so the calculation lines are inserted
                ' exactly when payback rows were built.
                If sql.Length > 0 Then
                    sql = "insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated," & _
                                                "fldpayid,fldfreetext,flddatetime,flduserid)values" & sql & ";"
                    dbconn.Execute(sql)
                    Reload(dbconn)

                    sqlcalc = "insert into tblreservationproducts(fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values" & sqlcalc & ";"
                    dbconn.Execute(sqlcalc)
                End If
                mysql.Close(dbconn)
            Else
                MsgBox(IIf(clGlobal._ML, clGlobal._TL(1959), "Geen reservering!"), MsgBoxStyle.Exclamation, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            ' Pays back all open rows first when ST1(212) and CheckOut are both set.
            If (clGlobal.ST1(212) And CheckOut) Then
                PayBackAll()
            End If
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        ' As with Button1, the dialog closes with OK even after an error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


#End Region

End Class
