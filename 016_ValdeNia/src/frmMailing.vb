' Runs a mail-merge mailing from a grid of recipients: each grid row is merged into the shared
' "mailing.doc" template, then printed, e-mailed, or e-mailed with a print fallback. The toolbar
' handlers fill the grid from customer IDs, selected or searched reservations, or the mail list.
' DoMailing walks the grid, and for each row it hands the merged TextControl1 to Print or Mail.
' Print remembers the first printer chosen so later rows skip the dialog. Mail turns the current
' document into a PDF and an HTML-based MIME message, then writes an .eml file to a local or
' outbox folder.
Option Explicit On

Imports System.Drawing.Printing
Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal
Imports TXTextControl

Public Class frmMailing

    ''' <summary>
    ''' One helper serves every handler; each handler opens its own connection through it and closes
    ''' it on both the success and the error path.
    ''' </summary>
    Private Mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Empty until the user confirms a print dialog; from then on Print sends each page straight to
    ''' this printer for as long as the form lives.
    ''' </summary>
    Private Printername As String = ""
    Private cm As New JalveRix.clCommon

    Private Sub frmMailing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Translate()
        ' Loads the template once so it is visible before the mailing starts; DoMailing reloads it
        ' for every row.
        TextControl1.Load(IO.Path.Combine(GlobalDir, "maildocuments", "mailing.doc"), TXTextControl.StreamType.WordprocessingML)

        ' Items are added in the order print, e-mail, both, so SelectedIndex 0, 1 and 2 in
        ' DoMailing and cbType_SelectedIndexChanged follow this order.
        cbType.Items.Add(IIf(_ML, _TL(509), "Afdrukken"))
        cbType.Items.Add(IIf(_ML, _TL(510), "E-mail"))
        cbType.Items.Add(IIf(_ML, _TL(511), "Afdrukken/E-mail"))
        cbType.SelectedIndex = 0 'print
        
    End Sub

    ''' <summary>
    ''' Loops over every data row of vsCustomer, skipping row 0, with one connection for the whole
    ''' run. Each row gets a fresh template load and merge before output, so no merged text carries
    ''' over from the previous recipient.
    ''' </summary>
    Private Sub DoMailing(Optional ByVal AddPDF As Boolean = True)

        Dim sSQL As String = ""
        Dim Conxx As ADODB.Connection = Nothing

        Try

            cm.SetPBMain("", 100)

            Conxx = Mysql.open()

            Dim i As Integer = 0
            Dim iProgress As Integer
            For i = 1 To vsCustomer.Rows.Count - 1

                ' With 11 rows and i = 5: 100*5/11 = 45.45, minus 1 gives 44.45, stored in the
                ' Integer as 44.
                iProgress = (100 * i) / vsCustomer.Rows.Count - 1
                ' Only values from 1 to 99 are applied to the progress bar, so values at or
                ' outside either end leave it unchanged.
                If iProgress > 0 And iProgress < 100 Then Mainform.pbMain.Value = iProgress

                ' Scrolls to and selects the row being processed, so the user can see which
                ' recipient is current.
                vsCustomer.TopRow = i
                vsCustomer.Row = i

                ' The control is cleared and reloaded here because Mergedocument fills in the
                ' loaded template in place; without the reload, the next row would merge into the
                ' previous row's output.
                TextControl1.ResetContents()
                Application.DoEvents()

                TextControl1.Load(IO.Path.Combine(GlobalDir, "maildocuments", "mailing.doc"), TXTextControl.StreamType.WordprocessingML)

                Application.DoEvents()

                Dim customerid, reservationid As Long
                Dim IsMaillist As Boolean
                customerid = vsCustomer(i, "customerid")
                reservationid = vsCustomer(i, "reservationid")
                ' Rows added by btMailList_Click carry maillist = True. Their customerid holds a
                ' tblmaillist fldid rather than a customer ID, and this flag chooses the table
                ' used in the lookups below.
                IsMaillist = vsCustomer(i, "maillist")

                Dim mergingID As Integer = 10

                Dim localMS As New Local
                ' For mail-list rows the ID is also passed as the last argument, and 0 is passed
                ' otherwise.
                localMS.Mergedocument(Conxx, TextControl1, False, mergingID, True, customerid, reservationid, 0, 0, 0, IIf(IsMaillist, customerid, 0)) ' add mailer also
                Application.DoEvents()

                ' Print-only mode ignores e-mail addresses entirely.
                If cbType.SelectedIndex = 0 Then
                    Print()
                ElseIf cbType.SelectedIndex = 1 Then 'email
                    Dim sEmail As String = ""
                    If Not IsMaillist Then
                        sSQL = " SELECT fldemail1 from tblcustomerids WHERE fldcustomerid = " & customerid & ";"
                    Else
                        sSQL = " select fldemail1 from tblmaillist where fldid = " & customerid & ";"
                    End If
                    Dim mr As New ADODB.Recordset
                    mr.Open(sSQL, Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not mr.EOF Then
                        sEmail = mr.Fields("fldemail1").Value
                    End If
                    mr.Close()
                    ' A recipient with no address, or no matching record, gets nothing in
                    ' e-mail-only mode; the GDPR log entry is written only when a mail is actually
                    ' attempted.
                    If sEmail.Length > 0 Then

                        cm.UpdateGdprTransactions(Conxx, clGlobal.CurrentUsername, customerid, "", "Email", txtSubject.Text, sEmail)

                        ' The PDF attachment flag is the inverse of the ST1(216) setting.
                        Mail(sEmail, txtSubject.Text, Not clGlobal.ST1(216), customerid)
                    End If
                ElseIf cbType.SelectedIndex = 2 Then 'email and print
                    Dim sEmail As String = ""
                    If Not IsMaillist Then
                        sSQL = " SELECT fldemail1 from tblcustomerids WHERE fldcustomerid = " & customerid & ";"
                    Else
                        sSQL = " select fldemail1 from tblmaillist where fldid = " & customerid & ";"
                    End If
                    Dim mr As New ADODB.Recordset
                    mr.Open(sSQL, Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not mr.EOF Then
                        sEmail = mr.Fields("fldemail1").Value
                    End If
                    mr.Close()
                    If sEmail.Length > 0 Then

                        cm.UpdateGdprTransactions(Conxx, clGlobal.CurrentUsername, customerid, "", "Email", txtSubject.Text, sEmail)

                        Mail(sEmail, txtSubject.Text, Not clGlobal.ST1(216), customerid)
                    Else
                        Print()
                    End If

                End If
                
                Application.DoEvents()

            Next

            ' Reached only when every row finishes; if an exception occurs, the loop stops at that
            ' row and the catch closes the connection instead.
            Mysql.Close(Conxx)

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString, True, sSQL)
            If Conxx IsNot Nothing Then Mysql.Close(Conxx)
        Finally
            ' Runs on both paths so the main progress bar is always reset.
            cm.ResetPBMain()
        End Try


    End Sub

    ''' <summary>
    ''' Prints the current TextControl1 content from page 1 to its last page. Failures are reported
    ''' to the error handler, and the mailing loop carries on.
    ''' </summary>
    Private Sub Print()
        Try
            ' If the user cancels the dialog, Printername stays empty, so the dialog appears again
            ' for the next row.
            If Printername.Length = 0 Then
                Dim printDialog1 As New PrintDialog()
                Dim docToPrint As New PrintDocument()

                printDialog1.Document = docToPrint
                printDialog1.AllowSomePages = False
                printDialog1.AllowPrintToFile = False
                printDialog1.PrinterSettings.FromPage = 1
                printDialog1.PrinterSettings.ToPage = TextControl1.Pages
                If (printDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    TextControl1.Print(docToPrint)

                    ' The name is stored only after a successful OK, so this printer is reused for
                    ' every later row.
                    Printername = printDialog1.PrinterSettings.PrinterName
                End If
            Else
                Dim docToPrint As New PrintDocument()
                docToPrint.PrinterSettings.PrinterName = Printername
                docToPrint.PrinterSettings.FromPage = 1
                docToPrint.PrinterSettings.ToPage = TextControl1.Pages
                TextControl1.Print(docToPrint)
            End If
          
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one e-mail from the document currently in TextControl1. The document is saved as .doc
    ''' and as a timestamped PDF, then exported to HTML with its images in the "mail" subfolder.
    ''' Chilkat Mht converts that HTML to MIME text with content-ID images, and the result is parsed
    ''' into a Chilkat Email. Addresses, subject and the optional PDF are added before the message
    ''' is saved as an .eml file. It does not send the message itself.
    ''' </summary>
    Private Sub Mail(ByVal lTo As String, ByVal lSubject As String, Optional ByVal AddPDFAttachement As Boolean = True, Optional lCustomerid As Long = 0)

        ' The PDF name is built before the Try so that the Finally block can delete it on every
        ' path, including each Exit Sub.
        Dim Filetoremove As String = IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "d_") & Format(Now(), "yyyyMMddhhmmss") & ".pdf"

        Try
            If Not My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments")) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments"))
            End If
            Dim Filename As String = IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.doc")
            If My.Computer.FileSystem.FileExists(Filename) Then
                My.Computer.FileSystem.DeleteFile(Filename)
            End If

            Dim Settings As New TXTextControl.SaveSettings
            ' These settings are passed to the PDF and HTML saves only; the .doc save just below
            ' does not receive them.
            Settings.PageMargins = TextControl1.PageMargins
            Settings.PageSize = TextControl1.PageSize

            TextControl1.Save(Filename, TXTextControl.StreamType.WordprocessingML)
            Application.DoEvents()

            If My.Computer.FileSystem.FileExists(Filetoremove) Then
                My.Computer.FileSystem.DeleteFile(Filetoremove)
            End If

            Settings.ImageMaxResolution = 300
            TextControl1.Save(Filetoremove, TXTextControl.StreamType.AdobePDF, Settings)
            Application.DoEvents()

            Dim mailinghtm As String

            'remove directory
            If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(GlobalDir, "maildocuments", "mail")) Then
                ' The HTML export folder is emptied and recreated on every call, so image files
                ' from the previous recipient cannot end up in this message.
                My.Computer.FileSystem.DeleteDirectory(IO.Path.Combine(GlobalDir, "maildocuments", "mail"), FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "maildocuments", "mail"))
            Filename = IO.Path.Combine(GlobalDir, "maildocuments", "mail", "document.htm")
            Settings.DocumentBasePath = IO.Path.Combine(GlobalDir, "maildocuments", "mail")
            Dim img As TXTextControl.Image
            For Each img In TextControl1.Images
                ' Sets every image's export filter before the HTML save, so all images are written
                ' the same way into DocumentBasePath.
                img.ExportFilterIndex = 4
            Next
            TextControl1.Save(Filename, TXTextControl.StreamType.HTMLFormat, Settings)

            Dim mailman As New Chilkat.MailMan
            mailman.UnlockComponent("CHILKAT_MAILMAN_UNLOCK_CODE")

            Dim ChilkatMail As New Chilkat.Email
            Dim mht As New Chilkat.Mht
            mht.UnlockComponent("CHILKAT_MHT_UNLOCK_CODE")
            ' With content IDs on, images are embedded in the MIME body as related parts and
            ' referenced by cid.
            mht.UseCids = True

            mailinghtm = mht.GetEML(Filename)

            ' A VB string compared with Nothing by = is also equal when it is empty, so both a
            ' null and an empty result end the method here; Finally still removes the PDF.
            If mailinghtm = Nothing Then
                Exit Sub
            End If

            Dim success As Boolean = ChilkatMail.SetFromMimeText(mailinghtm)

            ' A parse failure is written to the console and passed to the error handler.
            If (success <> True) Then
                Console.WriteLine(ChilkatMail.LastErrorText)
                Mysql.Errorhandler(ChilkatMail.LastErrorText, ChilkatMail.LastErrorText, True, lTo & vbLf & lSubject)
                Exit Sub
            End If

            'Add PDF
            If AddPDFAttachement Then ChilkatMail.AddFileAttachment(Filetoremove)

            ChilkatMail.AddTo("", lTo)
            ' The sender address and display name come from the ST3 settings table, not from the
            ' user.
            ChilkatMail.FromAddress = ST3(105)
            ChilkatMail.FromName = ST3(3)
            ChilkatMail.Subject = lSubject

            Dim OutputFolder As String = IO.Path.Combine(clGlobal.GlobalDir, "mail")
            If Not My.Computer.FileSystem.DirectoryExists(OutputFolder) Then My.Computer.FileSystem.CreateDirectory(OutputFolder)
            OutputFolder = IO.Path.Combine(OutputFolder, "output")
            If Not My.Computer.FileSystem.DirectoryExists(OutputFolder) Then My.Computer.FileSystem.CreateDirectory(OutputFolder)

            ' The .eml name adds fractional seconds to the timestamp, which keeps names distinct
            ' when several rows are handled within the same second.
            Dim emlFileName As String = Format(Now(), "yyyyMMddhhmmssffff") & ".eml"
            ' Without the VIRTUAL flag, the message is only stored under the local mail\output
            ' folder. Otherwise it goes to the outbox under PRESYSFOLDER, with a .txt file of the
            ' same base name beside it.
            If Not clGlobal.VIRTUAL Then ' Does only work seperately when Has Virtual licentie

                'save locally
                ChilkatMail.SaveEml(IO.Path.Combine(OutputFolder, emlFileName))
            Else

                ChilkatMail.SaveEml(IO.Path.Combine(clGlobal.PRESYSFOLDER, "outbox", emlFileName))

                Dim ConString As String = IO.Path.Combine(clGlobal.PRESYSFOLDER, "outbox", System.IO.Path.GetFileNameWithoutExtension(emlFileName)) & ".txt"

                IO.File.WriteAllText(ConString, clGlobal.Server & ";" & clGlobal.Database & ";" & clGlobal.UID & ";" & clGlobal.PWD)

            End If


            Exit Sub

        Catch lException As Exception
            Mysql.Errorhandler(lException.Message, lException.ToString, True, lTo & vbLf & lSubject)
        Finally
            If My.Computer.FileSystem.FileExists(Filetoremove) Then My.Computer.FileSystem.DeleteFile(Filetoremove)
        End Try


    End Sub

    ''' <summary>
    ''' Appends one row per customer ID returned by the selection dialog; rows already in the grid
    ''' are kept. Column 1 gets the ID, column 2 the name of the contact with fldindex 0, column 3
    ''' the reservation ID and column 4 "year, number".
    ''' </summary>
    Private Sub btSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectCustomer.Click

        Dim Conxx As ADODB.Connection = Nothing

        Try

            Dim lCustomerIDs() As Long = cm.getCustomerIDs(clGlobal.enCustomerType.Common)
            Cursor = Cursors.WaitCursor

            Conxx = Mysql.open()

            ' Redraw is turned off during the bulk fill and turned back on in both the success and
            ' the error path.
            vsCustomer.Redraw = False

            Dim x As Integer
            For x = 0 To lCustomerIDs.Length - 1

                vsCustomer.Rows.Count += 1
                Dim row As Integer = vsCustomer.Rows.Count - 1
                vsCustomer(row, 1) = lCustomerIDs(x)

                Dim mr As New ADODB.Recordset
                mr.Open(" SELECT fldname,fldfirstname1 from tblcustomercontacts where fldcustomerid = " & lCustomerIDs(x) & " AND fldindex = 0;", Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not mr.EOF Then
                    vsCustomer(row, 2) = Trim(mr.Fields("fldname").Value & " " & mr.Fields("fldfirstname1").Value)
                End If
                mr.Close()

                mr = New ADODB.Recordset
                ' Only the reservation with the highest fldreservationid is used. A customer
                ' without any reservation gets "0", which DoMailing then passes as the
                ' reservationid.
                mr.Open(" SELECT fldyear,fldresnr, fldreservationid from tblreservation where fldcustomer = " & lCustomerIDs(x) & " ORDER BY fldreservationid DESC LIMIT 1;", Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not mr.EOF Then
                    vsCustomer(row, 3) = mr.Fields("fldreservationid").Value
                    vsCustomer(row, 4) = mr.Fields("fldyear").Value & ", " & mr.Fields("fldresnr").Value
                Else
                    vsCustomer(row, 3) = "0"
                End If
                mr.Close()


            Next

            vsCustomer.AutoSizeCols(1)
            vsCustomer.Redraw = True

            Mysql.Close(Conxx)

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
            vsCustomer.Redraw = True
            If Conxx IsNot Nothing Then Mysql.Close(Conxx)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btSelectReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectReservation.Click
        Try
            ' Whatever the reservation picker returns is passed on; SetReservations does all
            ' database work.
            SetReservations(cm.SelectReservations())
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
       
    End Sub

    ''' <summary>
    ''' Adds a row for each reservation ID in lArray, filling the same four columns as the customer
    ''' selection. The name comes from a subquery on the fldindex 0 contact.
    ''' </summary>
    Private Sub SetReservations(ByVal lArray As System.Array)
        Dim Conxx As ADODB.Connection = Nothing
        Try

            Cursor = Cursors.WaitCursor

            Conxx = Mysql.open()

            vsCustomer.Redraw = False

            Dim x As Integer = 0
            ' Starts at index 1, so element 0 of the array is never looked up.
            For x = 1 To lArray.Length - 1

                Dim mr As New ADODB.Recordset
                mr.Open(" SELECT (select trim(concat(fldname,' ',fldfirstname1))from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND fldindex = 0 ) as name,fldyear,fldresnr, tblreservation.fldcustomer from tblreservation where fldreservationid = " & lArray(x) & ";", Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' An ID with no matching reservation adds no row.
                If Not mr.EOF Then
                    vsCustomer.Rows.Count += 1
                    Dim row As Integer = vsCustomer.Rows.Count - 1
                    vsCustomer(row, 1) = mr.Fields("fldcustomer").Value
                    vsCustomer(row, 2) = mr.Fields("name").Value
                    vsCustomer(row, 3) = lArray(x)
                    vsCustomer(row, 4) = mr.Fields("fldyear").Value & ", " & mr.Fields("fldresnr").Value
                End If
                mr.Close()


            Next

            vsCustomer.AutoSizeCols(1)
            vsCustomer.Redraw = True

            Mysql.Close(Conxx)

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
            vsCustomer.Redraw = True
            If Conxx IsNot Nothing Then Mysql.Close(Conxx)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click

        Me.Cursor = Cursors.WaitCursor

        Try

            Dim i As Integer
            ' Runs from the bottom up, because removing a row shifts every row below it; a forward
            ' loop would skip the row after each removal. Row 0 is never removed.
            For i = vsCustomer.Rows.Count - 1 To 1 Step -1
                If vsCustomer.Rows(i).Selected Then vsCustomer.RemoveItem(i)
            Next

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cbType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbType.DropDown
        cm.GetCombo(sender)
    End Sub

    Private Sub cbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbType.SelectedIndexChanged

        ' The subject applies only to the e-mail modes, so it is hidden for print only.
        If cbType.SelectedIndex = 0 Then
            lblSubject.Visible = False
            txtSubject.Visible = False
        Else
            lblSubject.Visible = True
            txtSubject.Visible = True
        End If

    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' The form closes after the run whether the mailing succeeded or not; errors are reported
        ' inside DoMailing.
        DoMailing()
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Texts are replaced only when _ML is set; otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(499)
                btSelectCustomer.ToolTipText = _TL(500)
                btSelectReservation.ToolTipText = _TL(501)
                btDelete.ToolTipText = _TL(502)
                ToolStripLabel1.Text = _TL(503)
                lblSubject.Text = _TL(504)
                vsCustomer.Cols("customer").Caption = _TL(505)
                vsCustomer.Cols("reservation").Caption = _TL(506)
                btOK.Text = _TL(507)
                btcancel.Text = _TL(508)
            End If
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub btMailList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMailList.Click

        Dim sSQL As String = ""

        Dim Conxx As ADODB.Connection = Nothing

        Try


            Cursor = Cursors.WaitCursor

            Conxx = Mysql.open()

            vsCustomer.Redraw = False

            Dim i As Integer
            sSQL = "select fldid,fldname, fldfirstname1 from tblmaillist;"
            Dim mr As New ADODB.Recordset
            mr.Open(sSQL, Conxx, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' New rows start after the existing ones, so mail-list entries are appended to any
            ' customers or reservations already in the grid.
            i = vsCustomer.Rows.Count 'start customers
            ' The grid is grown once by RecordCount before the fill, and then one row is written
            ' per record read.
            vsCustomer.Rows.Count += mr.RecordCount
            While Not mr.EOF
                vsCustomer(i, "customerid") = mr.Fields("fldid").Value
                vsCustomer(i, "customer") = Trim(mr.Fields("fldname").Value & " " & mr.Fields("fldfirstname1").Value)
                ' This flag makes DoMailing look up the address in tblmaillist and pass the ID to
                ' the merge as a mail-list recipient.
                vsCustomer(i, "maillist") = True
                i += 1
                mr.MoveNext()
            End While
            mr.Close()

            vsCustomer.AutoSizeCols(1)
            vsCustomer.Redraw = True

            Mysql.Close(Conxx)

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
            vsCustomer.Redraw = True
            If Conxx IsNot Nothing Then Mysql.Close(Conxx)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tbSearchReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSearchReservation.Click
        Try
            SetReservations(cm.SearchReservations())
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub cbType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbType.Click

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectType.Click
        ' Uses a list picker instead of the drop-down; the chosen text is shown in txtType and
        ' selected in cbType, which fires cbType_SelectedIndexChanged.
        Dim _control = cm.SelectFromList(cbType)
        Dim sSelected As String = _control.ToString
        If Not IsNothing(sSelected) Then
            txtType.Text = sSelected
            cbType.SelectedItem = sSelected
        End If
    End Sub

End Class
