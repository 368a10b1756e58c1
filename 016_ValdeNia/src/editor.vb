Imports TXTextControl
Imports JalveRix

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("016_ValdeNia.Tests")>

''' <summary>
''' The letter editor as the other parts use it: frmMain opened in one of its modes, and templates
''' merged for a customer and then printed or mailed without showing the editor.
''' </summary>
Public Class editor
    Private mysql As New clMySQL
    Private CM As New clCommon

    ' A new editor of type lType, a child of the main window when there is one.
    Private Function NewEditor(lType As Enums.EditorType) As frmMain
        Dim f As New frmMain
        f.SetType(lType)
        If TypeOf Mainform Is Form AndAlso CType(Mainform, Form).IsMdiContainer Then f.MdiParent = Mainform
        Return f
    End Function

    Public Sub simpleEditor()
        NewEditor(Enums.EditorType.Simple).Show()
    End Sub

    ''' <summary>Template letters: opened, edited and saved in tbldefaultletters.</summary>
    Public Sub SetupEditor()
        NewEditor(Enums.EditorType.Setup).Show()
    End Sub

    ''' <summary>Picks a template to prepare for a mass mailing (Merge menu, frmMailing).</summary>
    Public Sub PrepareMergeAll()
        Dim f As frmMain = NewEditor(Enums.EditorType.MergeAll)
        f.Show()
        Dim dbconn As ADODB.Connection = mysql.open()
        f.FileOpen(dbconn)
        mysql.Close(dbconn)
    End Sub

    ''' <summary>Lists the customer's stored letters and opens the one picked.</summary>
    Public Sub ViewEditor(dbconn As ADODB.Connection, lCustomer As Long)
        Dim f As frmMain = NewEditor(Enums.EditorType.View)
        f.SetMerge(lCustomer, 0, 0, 0, 0, CM.CustomerLanguage(dbconn, lCustomer))
        f.Show()
        f.FileOpen(dbconn)
    End Sub

    ''' <summary>Customer letter lID of tblcustomerletters in the editor.</summary>
    Public Sub showdocument(lID As Long)
        Dim f As frmMain = NewEditor(Enums.EditorType.View)
        f.Show()
        Dim dbconn As ADODB.Connection = mysql.open()
        f.OpenCustomerLetter(dbconn, lID)
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Picks a template in the customer's language and merges it with customer c1, reservation r1
    ''' and invoice; c2/r2 fill the second customer's fields (contracts).
    ''' </summary>
    Public Sub MergeEditor(dbconn As ADODB.Connection, c1 As Long, Optional r1 As Long = 0, Optional inv As Long = 0, Optional c2 As Long = 0, Optional r2 As Long = 0)
        Dim f As frmMain = NewEditor(Enums.EditorType.Merge)
        f.SetMerge(c1, r1, inv, c2, r2, CM.CustomerLanguage(dbconn, c1))
        f.Show()
        f.FileOpen(dbconn)
    End Sub

    ''' <summary>Template lDocument merged for a customer, reservation and invoice, shown in the editor.</summary>
    Public Sub Opendocument(dbconn As ADODB.Connection, lDocument As Long, lCustomer As Long, lReservation As Long, lInvoice As Long)
        Dim f As frmMain = NewEditor(Enums.EditorType.Merge)
        f.SetMerge(lCustomer, lReservation, lInvoice, 0, 0, CM.CustomerLanguage(dbconn, lCustomer))
        f.Show()
        f.OpenTemplate(dbconn, lDocument)
    End Sub

    ''' <summary>The work-sheet template (ST2(189)) merged with work sheet lSheet and its customer.</summary>
    Public Sub MergeSheet(dbconn As ADODB.Connection, lSheet As Long)
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "SELECT fldcustomerid FROM tblsheet WHERE fldsheetid = ?", lSheet)
        Dim lCustomer As Long = IIf(rs.EOF, 0, rs.Fields("fldcustomerid").Value)
        rs.Close()
        Dim f As frmMain = NewEditor(Enums.EditorType.Merge)
        f.SetMerge(lCustomer, 0, 0, 0, 0, CM.CustomerLanguage(dbconn, lCustomer), lSheet)
        f.Show()
        f.OpenTemplate(dbconn, ST2(189))
    End Sub

    ''' <summary>Lets the user pick a template; lDocument and lTitle get its id and name.</summary>
    Public Sub GetDocument(ByRef lDocument As Long, ByRef lTitle As String)
        Dim f As New frmDefault
        Dim dbconn As ADODB.Connection = mysql.open()
        f.Getdocuments(dbconn)
        mysql.Close(dbconn)
        If f.ShowDialog() = DialogResult.OK Then
            lDocument = f.lResult.GetID
            lTitle = f.lResult.GetDescription
        End If
    End Sub

    ''' <summary>
    ''' Prints template lDocument merged for a customer (person lContact of it), reservation and
    ''' invoice on printer lPrinter, or on the printer picked in the print dialog when it is empty;
    ''' lSave also stores the letter with the customer. Returns the printer used, so a series of
    ''' letters asks only once.
    ''' </summary>
    Public Function PrintDocument(dbconn As ADODB.Connection, lDocument As Long, lCustomer As Long, Optional lReservation As Long = 0, Optional lInvoice As Long = 0, Optional lPrinter As String = "", Optional lContact As Integer = 0, Optional lSave As Boolean = False) As String
        Dim f As frmMain = NewEditor(Enums.EditorType.Merge)
        f.SetMerge(lCustomer, lReservation, lInvoice, 0, 0, CM.CustomerLanguage(dbconn, lCustomer))
        If f.OpenTemplate(dbconn, lDocument, lContact) Then
            If lSave Then f.FileSave(dbconn)
            lPrinter = f.Print(lPrinter)
        End If
        f.Dispose()
        Return lPrinter
    End Function

    ''' <summary>
    ''' Writes template lDocument, merged for a customer, reservation and invoice (lMerge), or the
    ''' letter already in tx, as a mail to lEmail (the customer's address when empty) with subject
    ''' lSubject (the template's name when empty). lPDF attaches the letter as PDF, lAttachment
    ''' adds a file (an invoice). The .eml (named lFileName, or after the time) goes to lOutbox, or
    ''' to the outbox under PRESYSFOLDER when lServer, each with a .txt naming the database for the
    ''' server mailer; otherwise to lMaildir (default GlobalDir/mail/output), which
    ''' MailHandling.SendMessages sends. False when no mail could be made.
    ''' </summary>
    Public Function Maildocument(dbconn As ADODB.Connection, lDocument As Long, lMaildir As String, lCustomer As Long, lReservation As Long, lInvoice As Long, lAttachment As String, lSubject As String, lEmail As String, lPDF As Boolean, lFileName As String, tx As TextControl, lMerge As Boolean, lOutbox As String, Optional lServer As Boolean = False) As Boolean
        Try
            Dim lc As New Local, sFile As String = ""
            Dim doc As Local.Document = lc.GetTemplate(dbconn, lDocument, sFile)
            If doc Is Nothing Then Return False
            If tx Is Nothing Then tx = New TextControl
            If lMerge Then
                tx.Load(sFile, StreamType.MSWord)
                lc.Mergedocument(dbconn, tx, True, 10, True, lCustomer, lReservation, lInvoice, 0, 0, 0)
            End If
            If lEmail = "" Then
                Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "SELECT fldemail1 FROM tblcustomerids WHERE fldcustomerid = ?", lCustomer)
                If Not rs.EOF Then lEmail = rs.Fields("fldemail1").Value
                rs.Close()
            End If
            If lEmail = "" Then Return False
            If lSubject = "" Then lSubject = doc.GetDescription

            Dim dir As String = IO.Path.Combine(GlobalDir, "maildocuments", "mail")
            If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
            IO.Directory.CreateDirectory(dir)
            Dim ss As New SaveSettings With {.PageMargins = tx.PageMargins, .PageSize = tx.PageSize, .ImageMaxResolution = 300, .DocumentBasePath = dir}
            tx.Save(IO.Path.Combine(dir, "document.htm"), StreamType.HTMLFormat, ss)
            Dim mht As New Chilkat.Mht With {.UseCids = True}
            Dim mail As New Chilkat.Email
            If Not mail.SetFromMimeText(mht.GetEML(IO.Path.Combine(dir, "document.htm"))) Then Return False
            If lPDF Then
                Dim pdf As String = IO.Path.Combine(dir, String.Join("_", doc.GetDescription.Split(IO.Path.GetInvalidFileNameChars)) & ".pdf")
                tx.Save(pdf, StreamType.AdobePDF, ss)
                mail.AddFileAttachment(pdf)
            End If
            If lAttachment <> "" AndAlso IO.File.Exists(lAttachment) Then mail.AddFileAttachment(lAttachment)
            mail.AddTo("", lEmail)
            mail.FromAddress = ST3(105)
            mail.FromName = ST3(3)
            mail.Subject = lSubject

            If lServer And lOutbox = "" Then lOutbox = IO.Path.Combine(PRESYSFOLDER, "outbox")
            Dim folder As String = IIf(lOutbox <> "", lOutbox, IIf(lMaildir <> "", lMaildir, IO.Path.Combine(GlobalDir, "mail", "output")))
            IO.Directory.CreateDirectory(folder)
            If lFileName = "" Then lFileName = Format(Now, "yyyyMMddHHmmssffff") & ".eml"
            If Not mail.SaveEml(IO.Path.Combine(folder, lFileName)) Then Return False
            If lOutbox <> "" Then IO.File.WriteAllText(IO.Path.Combine(folder, IO.Path.GetFileNameWithoutExtension(lFileName) & ".txt"), Server & ";" & Database & ";" & UID & ";" & PWD)
            Return True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", lDocument, False, False)
            Return False
        End Try
    End Function
End Class
