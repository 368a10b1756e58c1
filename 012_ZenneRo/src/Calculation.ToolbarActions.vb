' Handles the toolbar and grid events of the Calculation user control, turning the rows of the
' grid vs into invoices, tickets, confirmation documents, a cancellation-insurance line or an
' image of the calculation. Most actions share one pattern: check that some row has a nonzero
' subtotal, raise SaveReservation while ReservationID is still 0, open a connection through mysql,
' call a helper such as DoCreateInvoice, CreateTicket or Save, and close the connection. When
' setting ST3(115) is not empty, an invoice can go to an export target picked in a dialog instead.
' The blnChanged flag holds back recalculation and PriceChanged until the grid loses focus. Most
' handlers send exceptions to mysql.Errorhandler instead of letting them escape.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Imports MelteVik.clsOutlook
Imports ADODB
Imports JalveRix.clsLibrary
Imports DormeRex
Imports Velsarix_Eid
Imports ValdeNia

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Opens and closes the ADODB connection for each action and reports every caught exception.
    ''' </summary>
    Dim mysql As New JalveRix.clMySQL
    Dim Common As New clCommon
    Dim PR As New Procedures

    Dim blnLoading As Boolean = True
    ''' <summary>
    ''' A value of 0 means no reservation or customer is known yet. Several handlers then raise
    ''' SaveReservation or look the customer up from the reservation.
    ''' </summary>
    Public ReservationID As Long = 0, CustomerID As Long = 0
    Public Language As clGlobal.Languages = clGlobal.Languages.Dutch
    Public Days As Integer = 0

    ''' <summary>
    ''' Set by txtTotal_TextChanged and cleared by vs_LostFocus after the grid has been
    ''' recalculated.
    ''' </summary>
    Private blnChanged As Boolean = False
    Public lstProducts As New List(Of clTemplateDetail)
    Public lstQTY As New List(Of clGlobal.cProductQTY)

    ''' <summary>
    ''' Builds a single multi-row insert into tblticketdetail from the grid rows typed enAutomatic
    ''' or enManual, then runs it on the caller's connection.
    ''' </summary>
    Private Sub AddDetailToTicket(ByVal dbconn As Connection, ByVal lTicketid As Long)
        Try

            ' Sequence numbers count only the rows that are written. If rows 1 and 3 qualify but
            ' row 2 is skipped, they get sequence numbers 1 and 2.
            Dim rw As Integer = 1
            Dim lSQL As String = ""
            Dim i As Integer = 0
            Dim strDescr As String
            Dim intQty As Integer
            Dim dblPrice As Double
            Dim dblSub As Double
            Dim lProductID As Long

            With vs
                ' Starts after header row 0 and stops before the last grid row.
                For i = 1 To .Rows.Count - 2
                    If .Rows(i).UserData = clGlobal.calcType.enAutomatic _
                    Or .Rows(i).UserData = clGlobal.calcType.enManual Then
                        lProductID = .GetData(i, 1)
                        strDescr = .GetDataDisplay(i, 3)
                        intQty = .GetData(i, 4)
                        dblPrice = .GetData(i, 5)
                        dblSub = .GetData(i, 6)
                        ' A row is skipped when its subtotal, quantity or price is zero.
                        If dblSub * intQty * dblPrice <> 0 Then
                            If lSQL.Length > 0 Then lSQL &= ","
                            lSQL &= "(" & lTicketid
                            lSQL &= "," & rw
                            lSQL &= "," & lProductID
                            ' Backslashes are escaped before quotes. Otherwise the backslash added
                            ' in front of a quote would itself be doubled. O'Neil becomes O\'Neil.
                            lSQL &= ",'" & strDescr.Replace("\", "\\").Replace("'", "\'") & "'"
                            ' Str always writes a period as the decimal separator, whatever the
                            ' culture, and puts a leading space before positive numbers, which
                            ' Trim removes.
                            lSQL &= "," & Trim(Str(dblPrice))
                            lSQL &= "," & Trim(Str(dblSub))
                            ' The VAT rate is not taken from the grid. A subquery reads it from
                            ' tblproducts when the insert runs.
                            lSQL &= ",(select fldtva from tblproducts where fldproductid = " & lProductID & ")"
                            lSQL &= "," & intQty & ")"
                            rw += 1
                        End If
                    End If
                Next
            End With
            ' When no row qualified, no statement is sent.
            If lSQL.Length > 0 Then
                lSQL = "insert into tblticketdetail (fldticketid,fldsequence,fldproductid,flddescription,fldqty,fldprice,fldtva,fldnights)values" & lSQL & ";"
                dbconn.Execute(lSQL)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as any row from 1 to the last holds a numeric, nonzero "sub". A lone
    ''' negative line such as a -50 discount also passes. An empty grid or an exception leaves the
    ''' result False.
    ''' </summary>
    Private Function checkSubTotals() As Boolean
        Dim blnValid As Boolean = False
        Try
            Dim subTotal As Double

            For i As Integer = 1 To vs.Rows.Count - 1
                If IsNumeric(vs(i, "sub")) Then
                    subTotal = vs(i, "sub")
                    If subTotal <> 0 Then
                        blnValid = True
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

        Return blnValid
    End Function

    ''' <summary>
    ''' Main invoice button. It refuses when there is nothing to charge and otherwise invoices
    ''' either internally or through the chosen export target.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactuurToolStripMenuItem.ButtonClick
        Try
            If checkSubTotals() Then
                If ReservationID = 0 Then RaiseEvent SaveReservation(0, EventArgs.Empty)

                ' -1 means no export target. The value stays -1 when ST3(115) is empty or the
                ' dialog is cancelled, so the internal invoice is made instead.
                Dim lExportSOftwareID As Long = -1
                If clGlobal.ST3(115).Length > 0 Then
                    Dim fExport As New frmExportDatabase
                    If fExport.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim lstI As lstItem = fExport.lstExport.SelectedItem
                        lExportSOftwareID = lstI.GetID
                    End If
                    fExport.Close()
                End If

                If lExportSOftwareID = -1 Then
                    Dim inv As Long
                    Dim p240 As Boolean = False
                    ' The question is only asked when more than one row is selected. Answering Yes
                    ' passes True as the fifth argument of DoCreateInvoice.
                    If vs.Rows.Selected.Count > 1 Then
                        If MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(3183), "Enkel geselecteerde de producten factureren?"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            p240 = True
                        End If
                    End If
                    inv = DoCreateInvoice(0, False, True, False, p240, False)
                Else
                    ' Export needs a saved reservation. The customer is read from the reservation
                    ' rather than from the CustomerID field.
                    If ReservationID > 0 Then
                        Dim Common As New clCommon
                        Dim dbconn As Connection = mysql.open("", "", "", "", True)
                        Dim lCustomerID As Long = Common.CustomerFromReservation(dbconn, ReservationID)
                        mysql.Close(dbconn)
                        ' CByte throws an overflow above 255 or below 0, and the Catch below
                        ' reports it.
                        Dim expInvoice As New exInvoice(lCustomerID, ReservationID, Language, vs, CByte(lExportSOftwareID))
                        ' Only a positive result from ExportInvoice leads to the calculation being
                        ' saved, totalled and saved again on one connection. MakeInvoice passes
                        ' True here, while this button passes False.
                        If expInvoice.ExportInvoice(False) > 0 Then
                            dbconn = mysql.open("", "", "", "", True)
                            Save(dbconn)
                            calcTotal()
                            Save(dbconn)
                            mysql.Close(dbconn)
                        End If
                    End If
                End If
            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(3180), "Er is niet om aan te rekenen"), IIf(clGlobal._ML, clGlobal._TL(17), "Warschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
            ' Runs on every path, including when nothing was charged, with a freshly computed
            ' total.
            RaiseEvent PayTermChanged(calcTotal(), EventArgs.Empty)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub ToevoegenAanFactuurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToevoegenAanFactuurToolStripMenuItem.Click

        ADDREPLACE()
    End Sub
    ''' <summary>
    ''' Adds the grid to an invoice the user picks, or replaces that invoice's detail when lReplace
    ''' is True. Both menu items below share this method.
    ''' </summary>
    Private Sub ADDREPLACE(Optional ByVal lReplace As Boolean = False)
        Try

            Dim lnr As Long = PR.SelectInvoice(CustomerID, ReservationID)
            ' SelectInvoice returns 0 when no invoice is picked. A zero Long converts to False, so
            ' nothing happens in that case.
            If lnr Then
                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                AddInvoiceDetail(conn, lnr, lReplace, False, False)
                DeleteNonTO(conn)
                Dim cm As New JalveRix.clCommon
                ' IIf evaluates both branches, so the customer lookup on this connection runs even
                ' when CustomerID is already known. The known value is still the one used.
                question(lnr, IIf(Not CustomerID = 0, CustomerID, cm.CustomerFromReservation(conn, ReservationID)), ReservationID, True)
                mysql.Close(conn)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub FactuurVervangenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactuurVervangenToolStripMenuItem.Click
        ADDREPLACE(True)

    End Sub


    ''' <summary>
    ''' Follows the same guard as the invoice button. The ticket itself is made by CreateTicket on a
    ''' connection opened here.
    ''' </summary>
    Private Sub btTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTicket.Click
        Try
            If checkSubTotals() Then
                If ReservationID = 0 Then RaiseEvent SaveReservation(0, EventArgs.Empty)
                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                CreateTicket(conn)
                mysql.Close(conn)

            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(3180), "Er is niet om aan te rekenen"), IIf(clGlobal._ML, clGlobal._TL(17), "Warschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        ' Non-numeric text, such as an empty box while typing, raises nothing and leaves
        ' blnChanged unchanged.
        If IsNumeric(txtTotal.Text) Then
            RaiseEvent TotalChanged(CDbl(txtTotal.Text), EventArgs.Empty)
            blnChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the confirmation document for the reservation's customer, in the customer's language.
    ''' </summary>
    Private Sub btDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDocument.Click
        Try
            If ReservationID = 0 Then RaiseEvent SaveReservation(0, EventArgs.Empty)
            ' A customer looked up here is kept in CustomerID, so later actions skip the lookup.
            If ReservationID > 0 And CustomerID = 0 Then
                Dim cm As New clCommon
                Dim cnx As ADODB.Connection = mysql.open("", "", "", "", True)
                CustomerID = cm.CustomerFromReservation(cnx, ReservationID)
                mysql.Close(cnx)
            End If
            If CustomerID > 0 Then
                Dim cnn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim lang As clGlobal.Languages = Common.CustomerLanguage(cnn, CustomerID)
                Dim documentID As Long = 0
                ' The parent form must be a frmReservation. Any other parent makes CType throw,
                ' and the Catch reports it.
                If CType(Me.ParentForm, frmReservation).cbTarif.SelectedIndex > -1 Then

                    Dim tm As clsLibrary.lstItem = CType(Me.ParentForm, frmReservation).cbTarif.selectedItem

                    Dim sSQL As String = "select flddocconfirm,flddocconfirmfixed from tbltarifflanguage where fldlanguage = " & lang & " and fldtariffid = " & tm.GetID & ";"
                    Dim fixed As Boolean = CType(Me.ParentForm, frmReservation).chkOBJFixed.Checked
                    Dim rs As New ADODB.Recordset
                    rs.Open(sSQL, cnn)
                    If Not rs.EOF Then
                        ' With the fixed checkbox ticked, the fixed document wins. If it is 0, the
                        ' general one is used. For example, fixed = 0 and confirm = 12 opens
                        ' document 12.
                        If fixed Then documentID = rs.Fields("flddocconfirmfixed").Value
                        If documentID = 0 Then documentID = rs.Fields("flddocconfirm").Value
                    End If
                    rs.Close()
                End If
                If documentID = 0 Then
                    ' Used when the tariff gives no document. Undefined falls back to Dutch, and
                    ' any other language keeps 0, so no document opens.
                    Select Case lang

                        Case clGlobal.Languages.Undefined, clGlobal.Languages.Dutch
                            documentID = clGlobal.ST2(50)

                        Case clGlobal.Languages.French
                            documentID = clGlobal.ST2(51)

                        Case clGlobal.Languages.German
                            documentID = clGlobal.ST2(52)

                        Case clGlobal.Languages.English
                            documentID = clGlobal.ST2(53)

                    End Select
                End If


                If documentID > 0 Then

                    Dim editor As New ValdeNia.editor
                    editor.Opendocument(cnn, documentID, CustomerID, ReservationID, 0)

                End If
                mysql.Close(cnn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try

    End Sub

    ''' <summary>
    ''' Differs from the main invoice button in passing True as the second argument of
    ''' DoCreateInvoice. It has no subtotal check and raises no SaveReservation.
    ''' </summary>
    Private Sub FactuurVoorTouroperatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactuurVoorTouroperatorToolStripMenuItem.Click
        Try
            DoCreateInvoice(0, True, True, False, False, False)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub vs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.LostFocus
        ' Recalculation is held back until the grid loses focus, and it runs only when the total
        ' text changed since the last time.
        If blnChanged Then
            Dim dblTotal As Double
            dblTotal = calcTotal()
            RaiseEvent PriceChanged(dblTotal, EventArgs.Empty)
            blnChanged = False
            ' Automatic detection needs both settings. ST1(193) alone only shows the manual
            ' button, set in the constructor.
            If clGlobal.ST1(228) And clGlobal.ST1(193) Then DetectRent()
        End If
    End Sub

    Public Sub DetectRent()
        Dim strData As String = ""
        Try
            Dim cnx As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Rent detection runs only after a successful Save and only for a saved reservation.
            If Save(cnx) Then
                If ReservationID > 0 Then
                    Dim rent As New ZallaLio.RentingProducts
                    rent.DetectProducts(cnx, ReservationID)
                    rent.checkReservation(ReservationID)

                End If
            End If
            mysql.Close(cnx)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strData, 0, False, False)
        End Try
    End Sub

    Private Sub btDetectRent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDetectRent.Click
        DetectRent()

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        btDetectRent.Visible = clGlobal.ST1(193)
        ' ST2(90) is the product ID that btAnnulation removes and adds, so 0 hides that button.
        If clGlobal.ST2(90) = 0 Then btAnnulation.Visible = False
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' lall is passed as the first argument of DoCreateInvoice: 1 from the advance-invoice item and
    ''' 2 from the remaining-amount item. InvoiceMade is raised only for a positive invoice number.
    ''' </summary>
    Private Sub MakeInvoice(Optional ByVal lall As Byte = 1)
        Try
            If ReservationID = 0 Then RaiseEvent SaveReservation(0, EventArgs.Empty)
            Dim lExportSOftwareID As Long = -1
            If clGlobal.ST3(115).Length > 0 Then
                Dim fExport As New frmExportDatabase
                If fExport.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim lstI As lstItem = fExport.lstExport.SelectedItem
                    lExportSOftwareID = lstI.GetID
                End If
                fExport.Close()
            End If

            If lExportSOftwareID = -1 Then
                Dim inv As Long
                inv = DoCreateInvoice(lall, False, True, False, False, False)
                If inv > 0 Then
                    RaiseEvent InvoiceMade(0, EventArgs.Empty)
                End If
            Else
                If ReservationID > 0 Then
                    Dim Common As New clCommon
                    Dim dbconn As Connection = mysql.open("", "", "", "", True)
                    Dim lCustomerID As Long = Common.CustomerFromReservation(dbconn, ReservationID)
                    mysql.Close(dbconn)
                    Dim expInvoice As New exInvoice(lCustomerID, ReservationID, Language, vs, CByte(lExportSOftwareID))
                    If expInvoice.ExportInvoice(True) > 0 Then
                        dbconn = mysql.open("", "", "", "", True)
                        Save(dbconn)
                        calcTotal()
                        Save(dbconn)
                        mysql.Close(dbconn)
                    End If
                End If
            End If
        Catch ex As Exception
            ' The error text includes lall, so the two menu items can be told apart in the log.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "MakeInvoice, lall = " & lall, 0, False, False)
        End Try
    End Sub
    Private Sub VoorschotFactuurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoorschotFactuurToolStripMenuItem.Click
        Try
            MakeInvoice(1)
            RaiseEvent PayTermChanged(calcTotal(), EventArgs.Empty)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "VoorschotFactuurToolStripMenuItem_Click", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces any earlier insurance line with a new one computed from the grid rows whose
    ''' products have fldinsurrance = 1.
    ''' </summary>
    Private Sub btAnnulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnnulation.Click
        Try
            ' Adding new rows is switched off while rows are removed and added. The Finally block
            ' switches it back on even after an error.
            vs.AllowAddNew = False
            Dim intRows As Integer = 0
            Dim AnnulationSub As Double = 0
            Dim dbconn As Connection = mysql.open("", "", "", "", True)

            intRows = vs.Rows.Count - 1
            ' The loop runs bottom-up, so removing row i does not shift rows that have not been
            ' visited yet.
            For i As Integer = intRows To 1 Step -1
                ' Comment rows carry no product ID and are skipped.
                If vs.Rows(i).UserData <> clGlobal.calcType.enComment Then
                    Dim prid As Long = vs(i, "productid")
                    ' An earlier insurance line is removed, so repeated clicks replace it instead
                    ' of stacking a second one.
                    If prid = clGlobal.ST2(90) Then
                        vs.Rows.Remove(i)
                    Else
                        Dim objrs As New ADODB.Recordset
                        objrs.Open("select fldproductid from tblproducts where fldproductid = " & prid & " and fldinsurrance = 1;", dbconn)
                        If Not objrs.EOF Then
                            AnnulationSub += vs(i, "sub")
                        End If
                        objrs.Close()
                    End If
                End If
            Next
            ' When no insured product is found, no insurance line is added. Any old one is still
            ' removed.
            If AnnulationSub <> 0 Then
                ' The premium is a percentage of the base. For example, a base of 800 and ST2(91)
                ' = 5 give 40. Being typed enManual, this line is also copied onto tickets.
                Addproduct(dbconn, clGlobal.ST2(90), clGlobal.calcType.enManual, 1, 1.0R, (AnnulationSub * clGlobal.ST2(91)) / 100, "", 0)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.AllowAddNew = True
        End Try
    End Sub

    ''' <summary>
    ''' Company invoice. It asks the same selection question as the main button and passes True as
    ''' the last argument of DoCreateInvoice. It has no Try block, so exceptions are not sent to
    ''' Errorhandler.
    ''' </summary>
    Private Sub FactuurVoorBedrijfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactuurVoorBedrijfToolStripMenuItem.Click
        Dim inv As Long
        Dim p240 As Boolean = False
        If vs.Rows.Selected.Count > 1 Then
            If MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(3183), "Enkel geselecteerde de producten factureren?"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                p240 = True
            End If
        End If
        inv = DoCreateInvoice(0, False, True, False, p240, True)
    End Sub
    Private Sub chkAutodiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutodiscount.Click
        ' Only ticking the box raises CalculateDiscount. Unticking it does nothing.
        If chkAutodiscount.Checked Then
            RaiseEvent CalculateDiscount(0, EventArgs.Empty)
        End If
    End Sub

    Private Sub btPrintOverviewOnTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintOverviewOnTicket.Click
        Dim prv As New clPrintPreview
        Dim dbconn As Connection = mysql.open("", "", "", "", True)
        ' ReservationID is passed as it is, including 0 when nothing has been saved yet.
        prv.PrintCalculation(dbconn, ReservationID)
        mysql.Close(dbconn)
    End Sub

    Private Sub VoorschotFactuurrestbedragToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoorschotFactuurrestbedragToolStripMenuItem.Click
        MakeInvoice(2)
        RaiseEvent PayTermChanged(calcTotal(), EventArgs.Empty)
    End Sub

    Private Sub Calculation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panel1 takes the height left between the toolbar and Panel2, minus 2. A height of 600
        ' with a 25-high toolbar and a 100-high Panel2 gives 473.
        Panel1.Height = Me.Height - ToolStrip1.Height - Panel2.Height - 2
    End Sub

    Private Sub vs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.DoubleClick
        ' Cell text can be edited by double-click only in VIRTUAL mode. A zero-length answer, as
        ' from Cancel, leaves the cell as it was.
        If clGlobal.VIRTUAL Then
            Dim _descr As String = InputBox("Omschrijving", "Wijzig omschrijving", vs(vs.Row, vs.Col))
            If _descr.Length Then
                vs(vs.Row, vs.Col) = _descr
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        CopyCalculationToClipboard()
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Zero lines are removed before the image is taken, so they are left out of the copy.
        DeleteZeroLines()
        CopyCalculationToClipboard()
    End Sub
    Private Sub CopyCalculationToClipboard()
        ' Renders rows 0 to the last and columns 0 to 7 into one image.
        Dim _oimg As Image = vs.CreateImage(0, 0, vs.Rows.Count - 1, 7, Drawing.Imaging.EmfType.EmfPlusOnly)
        Dim bmp As Bitmap = New Bitmap(_oimg)
        If Not clGlobal.VIRTUAL Then
            Clipboard.SetImage(bmp)
        Else
            ' In VIRTUAL mode the image goes to a timestamped JPEG in the download folder and is
            ' sent to the user under a fixed name, instead of to the clipboard.
            Dim file As String = Common.GetDownloadDir() & "\berekening" & Format(Now, "yyyyMMddHHmmss") & ".jpg"
            bmp.Save(file, Drawing.Imaging.ImageFormat.Jpeg)
            clGlobal.Mainform.mVirtualUI.DownloadFile(file, "planning.jpg")
        End If
    End Sub
End Class
