' Builds the customer form's runtime behaviour: a default window size, translated captions, a grid
' of the customer's stored PDF files, and the setup done when the form loads. On load, controls
' are hidden in VIRTUAL mode, then Translate runs on every load, then one-time setup runs only
' while blnLoaded is false. initForm sets blnLoaded, and that flag is what keeps the setup from
' running again. On close, the form undoes the merge of its ToolStrip1 into the main form's
' toolstrip.
Imports ADODB
Imports JalveRix.clsMain
Imports JalveRix.clsMain.mysql
Imports JalveRix.clsMain.Message
Imports Velsarix_Eid
Imports ZallaLio.clsJPG
Imports VideoCapture
Imports JalveRix.clGlobal
Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    Private WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip

    ''' <summary>
    ''' Size the form gets when no explicit size is set: 1100 by 650 pixels.
    ''' </summary>
    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(1100, 650)
        End Get
    End Property

#Region "translations"

    ''' <summary>
    ''' Replaces designer captions and tooltips with strings looked up by numeric key in _TL, but
    ''' only when _ML is true; otherwise the designer text stays. One exception is caught for the
    ''' whole block, so a failing lookup leaves every later control untranslated.
    ''' </summary>
    Private Sub Translate()
        Try
            If JalveRix.clGlobal._ML Then
                Me.Text = JalveRix.clGlobal._TL(922)
                mnBTNew.ToolTipText = JalveRix.clGlobal._TL(923)
                btReadFromCard.ToolTipText = JalveRix.clGlobal._TL(924)
                PartnerGegevensInlezenToolStripMenuItem.Text = JalveRix.clGlobal._TL(925)
                mnBtSave.ToolTipText = JalveRix.clGlobal._TL(926)
                mnBTDelete.ToolTipText = JalveRix.clGlobal._TL(927)
                mnbtPrint.ToolTipText = JalveRix.clGlobal._TL(928)
                mnBTPreview.ToolTipText = JalveRix.clGlobal._TL(929)
                mnBtFirst.ToolTipText = JalveRix.clGlobal._TL(931)
                mnBTPrevious.ToolTipText = JalveRix.clGlobal._TL(932)
                mnBTNext.ToolTipText = JalveRix.clGlobal._TL(933)
                mnBtLast.ToolTipText = JalveRix.clGlobal._TL(934)
                mnBtFind.ToolTipText = JalveRix.clGlobal._TL(935)
                btPayment.ToolTipText = JalveRix.clGlobal._TL(936)
                btNewReservation.ToolTipText = JalveRix.clGlobal._TL(937)
                btSendMail.ToolTipText = JalveRix.clGlobal._TL(938)
                btNewDocument.ToolTipText = JalveRix.clGlobal._TL(939)
                btViewdocument.ToolTipText = JalveRix.clGlobal._TL(940)
                btAgenda.ToolTipText = JalveRix.clGlobal._TL(941)
                btCustomerDetection.ToolTipText = JalveRix.clGlobal._TL(942)
                tblinks.Text = JalveRix.clGlobal._TL(943)
                tbExtra.Text = JalveRix.clGlobal._TL(944)
                tbExtra2.Text = JalveRix.clGlobal._TL(945)
                tbcontacts.Text = JalveRix.clGlobal._TL(946)
                tbPictures.Text = JalveRix.clGlobal._TL(947)
                Me.Mails.Text = JalveRix.clGlobal._TL(948)
                btExtraPersons.Text = JalveRix.clGlobal._TL(949)
                btKeys.Text = JalveRix.clGlobal._TL(950)
                btPayState.Text = JalveRix.clGlobal._TL(951)
                btListPayments.Text = JalveRix.clGlobal._TL(952)
                btListInvoices.Text = JalveRix.clGlobal._TL(953)
                Button1.Text = JalveRix.clGlobal._TL(954)
                btAssurance.Text = JalveRix.clGlobal._TL(955)
                btTotalAccount.Text = JalveRix.clGlobal._TL(956)
                btTotalGroup.Text = JalveRix.clGlobal._TL(957)
                btWarranty.Text = JalveRix.clGlobal._TL(958)
                btReservation.Text = JalveRix.clGlobal._TL(959)
                bthistory.Text = JalveRix.clGlobal._TL(960)
                btNotes.Text = JalveRix.clGlobal._TL(961)
                btWorkSheet.Text = JalveRix.clGlobal._TL(962)
                btOverviewworksheet.Text = JalveRix.clGlobal._TL(963)
                btAddMessage.Text = JalveRix.clGlobal._TL(964)
                btListMeldingen.Text = JalveRix.clGlobal._TL(965)
                Label31.Text = JalveRix.clGlobal._TL(966)
                Label14.Text = JalveRix.clGlobal._TL(967)
                Label16.Text = JalveRix.clGlobal._TL(968)
                Label17.Text = JalveRix.clGlobal._TL(969)
                Label23.Text = JalveRix.clGlobal._TL(971)
                chkWarning.Text = JalveRix.clGlobal._TL(972)
                Label24.Text = JalveRix.clGlobal._TL(973)
                Label28.Text = JalveRix.clGlobal._TL(974)
                Label33.Text = JalveRix.clGlobal._TL(975)
                Label34.Text = JalveRix.clGlobal._TL(976)
                Label20.Text = JalveRix.clGlobal._TL(977)
                Label35.Text = JalveRix.clGlobal._TL(978)
                Label1.Text = JalveRix.clGlobal._TL(979)
                Label16.Text = JalveRix.clGlobal._TL(980)
                btSelectColor.Text = JalveRix.clGlobal._TL(981)
                btAddContact.ToolTipText = JalveRix.clGlobal._TL(982)
                btRemovecontact.ToolTipText = JalveRix.clGlobal._TL(983)
                btOpenContact.ToolTipText = JalveRix.clGlobal._TL(984)
                btPictureNew.ToolTipText = JalveRix.clGlobal._TL(985)
                btPictureDelete.ToolTipText = JalveRix.clGlobal._TL(986)
                btPictureWebCam.ToolTipText = JalveRix.clGlobal._TL(987)
                btPictureRefresh.ToolTipText = JalveRix.clGlobal._TL(988)
                chkcontractant.Text = JalveRix.clGlobal._TL(3210)
                Label7.Text = JalveRix.clGlobal._TL(3230)
                Label8.Text = JalveRix.clGlobal._TL(3231)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Fills vsPDF with the current customer's non-deleted PDF entries, ordered by flddatetime and
    ''' then fldid, so entries with equal timestamps keep a fixed order.
    ''' </summary>
    Private Sub LoadPDF()
        ' Declared outside the Try so the Catch can pass the failing SQL text to the error
        ' handler.
        Dim strSQL As String = ""
        Try
            Dim MyConnection As Connection
            Dim rs As ADODB.Recordset
            ' Clears only the content from row 1 and column 1 onward, keeping the header row. The
            ' guard skips the clear when there is nothing but the header.
            If vsPDF.Rows.Count > 1 Then
                vsPDF.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 1, vsPDF.Rows.Count - 1, vsPDF.Cols.Count - 1)
            End If
            strSQL = "select * from tblfilestorage where fldcustomerid = " & CurrentCustomer & " and fldextention = '.pdf' and flddeleted = 0 order by flddatetime,fldid;"
            MyConnection = mysql.open()
            rs = New ADODB.Recordset
            rs.Open(strSQL, MyConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' One grid row per record plus the header: 3 records give 4 rows, and the data goes
            ' into rows 1 to 3.
            vsPDF.Rows.Count = rs.RecordCount + 1
            Dim row As Integer = 1
            Do While (Not rs.EOF)
                ' Cells are addressed by column key rather than index, so the grid's columns must
                ' carry the keys date, description1, description2 and id.
                vsPDF(row, "date") = rs.Fields("flddatetime").Value
                vsPDF(row, "description1") = rs.Fields("flddescription1").Value
                vsPDF(row, "description2") = rs.Fields("flddescription2").Value
                vsPDF(row, "id") = rs.Fields("fldid").Value
                row = row + 1
                rs.MoveNext()
            Loop
            rs.Close()
            Call mysql.Close(MyConnection)
        Catch ex As Exception
            Call mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
        Finally
            ' Runs whether or not the query failed, so even an empty or partly filled grid has its
            ' columns sized.
            vsPDF.AutoSizeCols()
        End Try
    End Sub

    ''' <summary>
    ''' Resizing only enables Timer1; any layout work is left to that timer's tick rather than done
    ''' in this handler.
    ''' </summary>
    Private Sub frmCustomer_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        Timer1.Enabled = True
    End Sub

    Private Sub frmCustomer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without this revert, the main form's toolstrip would keep this form's buttons after it
        ' closes.
        System.Windows.Forms.ToolStripManager.RevertMerge(JalveRix.clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' The VIRTUAL check runs before Translate and the one-time block, so these controls stay
    ''' hidden even though translation still sets their tooltips.
    ''' </summary>
    Private Sub frmcustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then
            mnBTPreview.Visible = False
            btPictureWebCam.Visible = False
            btReadFromCard.Visible = False
        End If
        Call Translate()
        ' initForm sets blnLoaded, so this block runs at most once per form instance, and
        ' Translate is the only step repeated on later loads.
        If Not blnLoaded Then
            Call initForm()
            ToolStripSeparator6.Visible = JalveRix.clGlobal.ST1(6)
            btAgenda.Visible = JalveRix.clGlobal.ST1(6)
            btNewReservation.Visible = JalveRix.clGlobal.ST1(2)
            ' Overrides the value initForm has just set from ST1(135). If ST1(135) is true and
            ' ST1(251) is true, the button ends up hidden because this line runs last.
            btWarranty.Visible = Not JalveRix.clGlobal.ST1(251)
            ' Selects the first entry, so the combo box must already contain at least one item
            ' when the form loads.
            cbInvoicecontact.SelectedIndex = 0
            grCreditCard.Visible = JalveRix.clGlobal.ST1(253)
            btKeys.Visible = Not JalveRix.clGlobal.ST1(271)
        End If
    End Sub


    ''' <summary>
    ''' Public setup that appends every cCriteria item to lstCriteria and sets the first tab. Each
    ''' call appends again, so calling it a second time would duplicate the list entries.
    ''' </summary>
    Public Sub initForm()
        For Each param As JalveRix.clsLibrary.lstItem In JalveRix.clGlobal.cCriteria
            lstCriteria.Items.Add(param)
        Next
        btReservation.Visible = JalveRix.clGlobal.ST1(2)
        btWarranty.Visible = JalveRix.clGlobal.ST1(135)
        C1TAB1.SelectedIndex = 0
        ' Marks setup as done, which makes the Load handler skip its one-time block on later
        ' loads.
        blnLoaded = True

    End Sub


End Class
