' Drives the main form's status indicators, its program-update download and a set of menu
' commands. The tmrWarning timer switches between two database queries on successive ticks, using
' chkWarning as the switch. One query counts unhandled web requests and queued mails, the other
' counts prospect and pending reservations, and each result shows or hides toolbar buttons. The
' tmpDownloadUpdate timer compares the published update version with ProgramVersion, clears old
' installers from the tmp folder and downloads the new one on a background thread; a Static flag
' and blnDownloadUpdate decide when it stops and fetches the manual instead. The menu handlers
' open their own connection where they need one, call into other modules, and most pass failures
' to mysql.Errorhandler.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Velsarix.Cybele.Thinfinity
Imports System.IO
Imports VideoCapture
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick runs only one of the two queries and flips chkWarning in Finally, so the next tick
    ''' runs the other one even after a failure; refreshing both sets of indicators takes two ticks.
    ''' </summary>
    Private Sub tmrWarning_Tick(sender As Object, e As EventArgs) Handles tmrWarning.Tick
        Dim strSql As String = ""
        If chkWarning = 0 Then
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                ' Two scalar subqueries return both counts as columns of a single row: qty counts
                ' tblwebmodule rows with fldstatus 0, and mailque counts all rows in tblmailque.
                strSql = "select (select count(fldid) from tblwebmodule where fldstatus = 0)as qty, (select count(fldid) as mailque from tblmailque) as mailque;"
                Dim rs As New ADODB.Recordset
                rs.Open(strSql, cn)
                ' The button is hidden only when both counts are zero. Otherwise its text is built
                ' from the nonzero parts: qty 3 and mailque 2 give "Onbehandelde aanvragen : 3 /
                ' Mail in wachtrij :2", while qty 0 and mailque 2 give only the mail part.
                If rs.Fields("qty").Value = 0 And rs.Fields("mailque").Value = 0 Then
                    btUnhandledrequest.Visible = False
                Else
                    Dim str As String = ""
                    If rs.Fields("qty").Value > 0 Then
                        str = "Onbehandelde aanvragen : " & rs.Fields("qty").Value
                    End If
                    If rs.Fields("mailque").Value > 0 Then
                        ' The separator is added only when the request part has already written
                        ' text.
                        If str.Length > 0 Then
                            str &= " / "
                        End If
                        str += "Mail in wachtrij :" & rs.Fields("mailque").Value
                    End If
                    btUnhandledrequest.Text = str
                    btUnhandledrequest.Visible = True
                End If
                rs.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, strSql)
            Finally
                mysql.Close(cn)
                chkWarning = 1
            End Try
        Else
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                Dim rs As New ADODB.Recordset
                ' Counts non-deleted reservations that have a customer (fldcustomer <> 0), with
                ' status 0 as prospect and status 8 as pending. The status numbers are joined into
                ' the SQL as literals.
                strSql = " select (SELECT count(fldreservationid) as t1 from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldstatus = " & 0 & ") as prospect, (select count(fldreservationid) as t2 from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldstatus = " & 8 & ") as pending ; "
                rs.Open(strSql, cn)
                ' If no row comes back, both buttons keep whatever visibility they already had.
                If Not rs.EOF Then
                    If rs.Fields("prospect").Value > 0 Then
                        btWarning.Visible = True
                    Else
                        btWarning.Visible = False
                    End If
                    If rs.Fields("pending").Value > 0 Then
                        btNewReservationsFromWebsite.Visible = True
                    Else
                        btNewReservationsFromWebsite.Visible = False
                    End If
                End If
                rs.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, strSql)
            Finally
                chkWarning = 0
                mysql.Close(cn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks SelectReservation for a prospect reservation. A positive result opens it and hides the
    ''' warning button until a later reservation-count tick shows it again. Any exception is caught
    ''' and nothing is reported.
    ''' </summary>
    Private Sub btWarning_Click(sender As Object, e As EventArgs) Handles btWarning.Click
        Dim w As Object
        Dim p As ZenneRo.Procedures
        Try
            p = New ZenneRo.Procedures
            w = p.SelectReservation(0, 0, clGlobal.ResStatus.prospect, True)
            If w > 0 Then
                ShowReservation(w)
                btWarning.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The Static running flag lasts across ticks. Only the first tick does the version check;
    ''' every later tick falls to the Else branch, which waits for blnDownloadUpdate to read False.
    ''' </summary>
    Private Sub tmpDownloadUpdate_Tick(sender As Object, e As EventArgs) Handles tmpDownloadUpdate.Tick
        Static running = False
        If running = False Then
            running = True
            Dim w As JalveRix.clWeb
            Dim uv As JalveRix.clsLibrary.lstItem
            Dim lng As Long
            Dim strtmp As String
            Dim strfoldertmp As String
            w = New JalveRix.clWeb
            uv = w.getUpdateVersion()
            ' Only a strictly higher published ID than ProgramVersion starts the download path.
            If uv.GetID() > clGlobal.ProgramVersion Then
                strfoldertmp = GlobalDir & "\tmp"

                If Not My.Computer.FileSystem.DirectoryExists(strfoldertmp) Then
                    My.Computer.FileSystem.CreateDirectory(strfoldertmp)
                End If
                strfoldertmp = strfoldertmp & "\update" & uv.GetID & ".msi"
                ' If that installer is already present, nothing is downloaded. Otherwise every
                ' file in tmp whose name ends in MSI (any case, through ToUpper) is deleted first,
                ' so only the new installer is left.
                If Not My.Computer.FileSystem.FileExists(strfoldertmp) Then
                    For Each strtmp In My.Computer.FileSystem.GetFiles(GlobalDir & "\tmp")
                        If strtmp.ToUpper.EndsWith("MSI") Then
                            My.Computer.FileSystem.DeleteFile(strtmp)
                        End If
                    Next
                    ' The flag is set before the thread starts, so later ticks keep waiting. The
                    ' update menu stays hidden while the download runs.
                    blnDownloadUpdate = True
                    mnuUpdate.Visible = False
                    ' GetUpdate runs on this same clWeb instance, so the path, description and
                    ' version must be set before the thread starts.
                    w.UpdatePath = strfoldertmp
                    w.WebUpdate = uv.GetDescription
                    w.WebUpdateVersion = uv.GetID
                    Dim th As New System.Threading.Thread(AddressOf w.GetUpdate)
                    th.IsBackground = True
                    th.Start()
                End If
            Else
                ' There is no newer version, so the timer stops. The update menu is shown except
                ' under VIRTUAL.
                tmpDownloadUpdate.Enabled = False
                If Not VIRTUAL Then
                    mnuUpdate.Visible = True
                End If
            End If

        Else
            ' Once blnDownloadUpdate reads False, the timer is stopped and the manual is
            ' downloaded on a background thread, so this tick does not wait for it.
            If blnDownloadUpdate = False Then
                tmpDownloadUpdate.Enabled = False
                mnuUpdate.Visible = True
                Dim t As JalveRix.clWeb
                t = New JalveRix.clWeb
                Dim th As New System.Threading.Thread(AddressOf t.DownloadManual)
                th.IsBackground = True
                th.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs locally unless VIRTUAL is set. Locally it opens GlobalDir\manual.pdf through its file
    ''' association and offers a download if the file is missing. Under VIRTUAL it sends manual.pdf
    ''' from the application directory to the user under the name "handleiding velsarix.pdf".
    ''' </summary>
    Private Sub DocumeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumeToolStripMenuItem.Click
        Try
            If Not VIRTUAL Then
                Dim strFile As String = GlobalDir & "\manual.pdf"
                If My.Computer.FileSystem.FileExists(strFile) Then
                    System.Diagnostics.Process.Start(strFile)
                Else
                    ' When _ML is set, texts come from _TL by index; otherwise the Dutch literal
                    ' is used. The other dialogs in this class follow the same pattern.
                    If MessageBox.Show(IIf(_ML, _TL(274), "De handleiding werd niet op dit systeem gevonden!") & vbLf & IIf(_ML, _TL(275), "Nu downloaden?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        ' DoEvents lets the wait cursor appear before DownloadManual blocks the UI
                        ' thread.
                        Application.DoEvents()
                        Dim w As JalveRix.clWeb
                        w = New JalveRix.clWeb
                        w.DownloadManual()
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(IIf(_ML, _TL(276), "Handleiding werd opnieuw gedownloaded!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    End If
                End If
            Else
                mVirtualUI.DownloadFile(My.Application.Info.DirectoryPath & "\manual.pdf", "handleiding velsarix.pdf")
            End If
        Catch ex As Exception
            ' Any exception in this handler, including a failing Process.Start, shows this one
            ' fixed message rather than the error itself.
            MessageBox.Show(IIf(_ML, _TL(277), "Adobe Acrobat Reader installeren!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Both settings are written for terminal 0. The last internet reservation check is moved back
    ''' to 2000-01-01, and the reset flag in tblsettings1 is set to 1.
    ''' </summary>
    Private Sub ResetInternetModuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetInternetModuleToolStripMenuItem.Click
        Dim sql As String = ""
        Try
            Dim cn As ADODB.Connection
            cn = mysql.open("", "", "", "", True)
            sql = " update tblsettings3 set fldvalue = '2000-01-01 00:00:00' where fldterminal = 0 and fldid = " & clGlobal.S3.enLastInternetReservationCheck & ";"
            cn.Execute(sql)
            ' The reset flag is set to 1 after the timestamp, so it is raised only once the
            ' date is reset.
            sql = " update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid = " & clGlobal.S1.enResetInternetModule & ";"
            cn.Execute(sql)
            mysql.Close(cn)
            MessageBox.Show(IIf(_ML, _TL(278), "Internet module werd gereset!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Requires the webcam setting ST1(S1.enWebCam). The captured bitmap is saved only when
    ''' CM.GetCustomerID returns a positive customer ID, and it is disposed whether or not it was
    ''' saved.
    ''' </summary>
    Private Sub FotoViaWebcamToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FotoViaWebcamToolStripMenuItem.Click
        Try
            If ST1(S1.enWebCam) Then
                Dim v As clVideo
                Dim b As Bitmap
                v = New clVideo()
                b = v.GetPhoto()
                If Not IsNothing(b) Then
                    Dim CustomerID As Long = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
                    If CustomerID > 0 Then
                        Dim pic As JalveRix.clPictureHandling = New JalveRix.clPictureHandling
                        pic.SaveBitmapToCustomer(CustomerID, b)
                    End If
                    b.Dispose()

                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(279), "Geen webcam licentie! Contacteer uw systeem administrator."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the manual again on the UI thread without checking whether a copy already exists.
    ''' </summary>
    Private Sub HandleidingOpnieuwDownloadedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HandleidingOpnieuwDownloadedToolStripMenuItem.Click
        Try
            Dim w As JalveRix.clWeb
            w = New JalveRix.clWeb
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            w.DownloadManual()
            Me.Cursor = Cursors.Default
            MessageBox.Show(IIf(_ML, _TL(276), "Handleiding werd opnieuw gedownloaded!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub


    ''' <summary>
    ''' The second argument is True here and False in the other product-import entry; that argument
    ''' is the only difference between the two.
    ''' </summary>
    Private Sub ProductenImporterenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProductenImporterenToolStripMenuItem.Click
        Dim cas As DraveZa.cassys
        Try
            cas = New DraveZa.cassys
            cas.ImportCassysProducts(True, True)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)

        End Try
    End Sub

    ''' <summary>
    ''' The create prompt defaults to No and the print prompt defaults to Yes.
    ''' CassysBCKInvoice(True) returns the invoice ID, which is then printed through a connection
    ''' opened only for printing.
    ''' </summary>
    Private Sub FactuurMakenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FactuurMakenToolStripMenuItem.Click
        Dim cas As DraveZa.cassys
        Dim InvoiceID As Long
        Dim cn As ADODB.Connection
        Dim pp As JalveRix.clPrintPreview
        Try
            If MessageBox.Show(IIf(_ML, _TL(280), "Factuur maken?"), "Velsarix.net", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                cas = New DraveZa.cassys
                InvoiceID = cas.CassysBCKInvoice(True)
                If MessageBox.Show(IIf(_ML, _TL(281), "Factuur printen?"), "Velsarix.net", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    pp = New JalveRix.clPrintPreview
                    cn = mysql.open("", "", "", "", True)
                    pp.PrintTemplate(cn, JalveRix.clGlobal.TemplateType.Invoice, InvoiceID, , JalveRix.clGlobal.InvoiceDestination.print)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    Private Sub ProductenImporterenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProductenImporterenToolStripMenuItem1.Click
        Dim cas As DraveZa.cassys
        Try
            cas = New DraveZa.cassys
            cas.ImportCassysProducts(True, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the other invoice entry, except that CassysBCKInvoice receives False.
    ''' </summary>
    Private Sub FactuurMakenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FactuurMakenToolStripMenuItem1.Click
        Dim cas As DraveZa.cassys
        Dim InvoiceID As Long
        Dim cn As ADODB.Connection
        Dim pp As JalveRix.clPrintPreview
        Try
            If MessageBox.Show(IIf(_ML, _TL(280), "Factuur maken?"), "Velsarix.net", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                cas = New DraveZa.cassys
                InvoiceID = cas.CassysBCKInvoice(False)
                If MessageBox.Show(IIf(_ML, _TL(281), "Factuur printen?"), "Velsarix.net", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    pp = New JalveRix.clPrintPreview
                    cn = mysql.open("", "", "", "", True)
                    pp.PrintTemplate(cn, JalveRix.clGlobal.TemplateType.Invoice, InvoiceID, , JalveRix.clGlobal.InvoiceDestination.print)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' The timer is not stopped here, so every tick starts another background WriteFollowUP thread.
    ''' </summary>
    Private Sub tmrBackupGroundStart_Tick(sender As Object, e As EventArgs) Handles tmrBackupGroundStart.Tick
        Dim th As New Threading.Thread(AddressOf WriteFollowUP)
        th.IsBackground = True
        th.Start()

    End Sub

    ''' <summary>
    ''' The panel is made visible before ShowMessageBoard fills it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btSHMessageBoard.Click
        pnMessage.Visible = True
        ShowMessageBoard()
    End Sub


    ''' <summary>
    ''' Shows the payment import form first, then loads the Cyteren import into it.
    ''' </summary>
    Private Sub ImporterenBetalingenCyterenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterenBetalingenCyterenToolStripMenuItem.Click
        Dim import As DraveZa.frmImportedPayements
        Try
            import = New DraveZa.frmImportedPayements
            ' Parented to clGlobal.Mainform rather than Me, and shown before OpenImport loads the
            ' Cyteren import.
            import.MdiParent = clGlobal.Mainform
            import.Show()
            import.OpenImport(DraveZa.frmImportedPayements.PaymentImport.Cyteren)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Exports payments through ExportPaymentExpertM with an empty string and False.
    ''' </summary>
    Private Sub BetalingenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BetalingenToolStripMenuItem1.Click
        Try
            Dim export As DraveZa.ExpertM
            export = New DraveZa.ExpertM
            export.ExportPaymentExpertM("", False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same exported-invoices window as OverzichtToolStripMenuItem2, as a child of this
    ''' form.
    ''' </summary>
    Private Sub OverzichtToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OverzichtToolStripMenuItem1.Click
        Try
            Dim frm As DraveZa.frmExportedInvoices
            frm = New DraveZa.frmExportedInvoices
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    Private Sub OverzichtToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles OverzichtToolStripMenuItem2.Click
        Try
            Dim frm As DraveZa.frmExportedInvoices
            frm = New DraveZa.frmExportedInvoices
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the document list as a child window of this form.
    ''' </summary>
    Private Sub DocumentenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentenToolStripMenuItem.Click
        Try
            Dim frm As ZenneRo.frmListDocuments
            frm = New ZenneRo.frmListDocuments
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Type must be set before Show; this entry uses Cassys and the one below uses Shop.
    ''' </summary>
    Private Sub OverzichtProductenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OverzichtProductenToolStripMenuItem.Click
        Try
            Dim m As DraveZa.frmCassysOverview
            m = New DraveZa.frmCassysOverview
            m.Type = clGlobal.enTypeProduct.Cassys
            m.MdiParent = Me
            m.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

    Private Sub OverzichtProductenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OverzichtProductenToolStripMenuItem1.Click
        Try
            Dim m As DraveZa.frmCassysOverview
            m = New DraveZa.frmCassysOverview
            m.Type = clGlobal.enTypeProduct.Shop
            m.MdiParent = Me
            m.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True)
        End Try
    End Sub

End Class
