' Keeps the main window's status label and background mail sending going from a timer, and hosts
' the menu and button handlers that open child windows, place a phone call, look up reservations
' and run exports. Each timer tick copies the shared status text into the label. It restarts a
' stopped mail thread up to ten times and then falls back to sending mail directly on each tick.
' Every few hundred ticks it also fills in missing customer ids in tblkeys. Handlers that use the
' database get a connection from mysql.open and release it with mysql.Close in Finally or Catch
' blocks, and child windows that load data are shown as MDI children before they are asked to
' load.
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SuperTooltip
Imports Scripting
Imports Shell32
Imports TXTextControl
Imports System.Deployment.Application
Imports System.Net.Mail
Imports JalveRix.clsLogging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub tmrStatusMessages_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatusMessages.Tick
        Try
            ' The label is only assigned when the text differs, so an unchanged message is not set
            ' again on every tick. Any exception here is swallowed, so the mail check below still
            ' runs.
            If lblMailstatus.Text <> JalveRix.clGlobal.strStatusMessages Then
                lblMailstatus.Text = JalveRix.clGlobal.strStatusMessages
            End If
        Catch ex As Exception
        End Try
        ' blnMailThread True means the mail thread is expected to be running, so a dead thread at
        ' this point counts as an unexpected stop.
        If blnMailThread = True Then
            If MailThread.IsAlive = False Then
                ' MailRetry counts restarts across ticks. Restarts are tried for values 0 through
                ' 9, which gives ten attempts. After that, each tick sends pending mail itself
                ' instead of restarting the thread.
                If MailRetry < 10 Then
                    JalveRix.clGlobal.lstStatusMessages.Add(Now & " : " & IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(282), "Mailthread onverwacht gestopt ==> opnieuw starten"))
                    ' The flag is cleared before StartMail is called and the retry count is raised
                    ' only after it returns.
                    blnMailThread = False
                    Me.StartMail()
                    MailRetry = MailRetry + 1
                Else
                    ' This fallback switches the timer to one tick per minute. That rate also sets
                    ' the spacing of the tblkeys update below.
                    tmrStatusMessages.Interval = 60000
                    JalveRix.clGlobal.lstStatusMessages.Add(Now & " : Manual SMTP send, check for mails")
                    Dim x As New JalveRix.MailHandling
                    Dim send As Integer = x.SendMessages
                    JalveRix.clGlobal.lstStatusMessages.Add(Now & " : Mails send : " & send)
                End If
            End If
        End If
        ' Static keeps the count across ticks. The update runs on the 301st tick with a database
        ' open. At the 60000 ms interval that is about every 5 hours.
        Static statustimer As Integer
        statustimer = statustimer + 1
        ' The tblkeys update needs blnDBOK. Without it the counter keeps growing and the update
        ' runs on the first tick after blnDBOK becomes True.
        If statustimer > 300 And blnDBOK Then
            Dim con = mysql.open("", "", "", "", True)
            Try
                Dim sql As String
                ' Only rows with fldcustomerid 0 are touched, and each one takes the customer id
                ' of the tblbckkeys row with the same fldkey. If a key has more than one row in
                ' tblbckkeys, the scalar subquery makes the statement fail, and the Catch below
                ' ignores that failure.
                sql = "update tblkeys set fldcustomerid = (select fldcustomerid from tblbckkeys where tblbckkeys.fldkey = tblkeys.fldkey) where tblkeys.fldcustomerid = 0;"
                con.Execute(sql)
            Catch ex As Exception

            Finally
                ' The counter is reset in Finally, so a failed update also waits another full
                ' cycle before the next try.
                statustimer = 0
                mysql.Close(con)
            End Try
        End If

    End Sub

    Private Sub btStatusMessages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btStatusMessages.Click
        Dim frm As New frmStatusMessages
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
        ' LoadMessages is called after Show, so the window is already visible while its messages
        ' are loaded.
        frm.LoadMessages()
    End Sub
#Region "InternetBrowser"
    Private Sub InternetBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetBrowserToolStripMenuItem.Click
        Dim frm = New frmBrowser
        frm.MdiParent = Me
        frm.Show()

    End Sub
#End Region
#Region "HelpAbout"
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        Dim ofdlg As New OpenFileDialog
        ofdlg.InitialDirectory = CM.GetRegister(Me.Name, "LastConfigDir", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        ofdlg.Filter = "afbeeldingen|*.*"

        ' The chosen file is run through ConvertX64Base and the resulting text is written to one
        ' fixed path. WriteAllText replaces whatever that file held before.
        If ofdlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim pic As New JalveRix.clPictureHandling
            Dim x64 As String = pic.ConvertX64Base(ofdlg.FileName)
            IO.File.WriteAllText("c:\data\test\x64", x64)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Returns True only when the phone system's reply contains "Successful". Any other outcome
    ''' returns False: a missing licence flag, an empty number, missing terminal settings, an error
    ''' reply or an exception.
    ''' </summary>
    Public Function DirectCall(ByVal lNumber As String) As Boolean
        Dim lsql As String = ""
        DirectCall = False

        If JalveRix.clGlobal.ST1(232) = True Then
            If lNumber.Length <> 0 Then
                Dim rs As ADODB.Recordset = Nothing
                Dim con As ADODB.Connection = Nothing
                Try
                    Dim _3cxext As String
                    Dim _3cxpin As String
                    Dim _3cxserver As String
                    Dim _number As String
                    ' "(0)" is removed before the single brackets, because otherwise the zero
                    ' inside it would stay in the number. Example: "+32 (0)12/34.56" loses "." to
                    ' give "+32 (0)12/3456", then "/" to give "+32 (0)123456", then "(0)" to give
                    ' "+32 123456", and "+" becomes "00", which gives "0032 123456". Spaces are
                    ' kept.
                    _number = lNumber.Replace(".", "").Replace("/", "").Replace(",", "").Replace("(0)", "").Replace("(", "").Replace(")", "").Replace("+", "00")
                    _3cxext = ""
                    _3cxpin = ""
                    _3cxserver = ""


                    ' Backslashes are doubled before quotes are escaped. The other order would
                    ' double the backslash just added in front of each quote. The terminal
                    ' settings are looked up by this computer's name.
                    lsql = "select fld3cxextention,fldpin,fld3cxserver from tblterminals where fldcomputername = '" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "';"
                    rs = New ADODB.Recordset
                    con = mysql.open("", "", "", "", True)
                    ' 0 and 1 are the ADO values for a forward-only, read-only cursor. Only the
                    ' first matching row is read.
                    rs.Open(lsql, con, 0, 1)
                    If rs.EOF = False Then
                        _3cxext = rs.Fields("fld3cxextention").Value
                        _3cxpin = rs.Fields("fldpin").Value
                        _3cxserver = rs.Fields("fld3cxserver").Value

                    End If
                    rs.Close()
                    mysql.Close(con)
                    ' The connection is set to Nothing once it is closed, so the Catch block does
                    ' not close it a second time.
                    con = Nothing
                    ' All three settings must be non-empty. If one is missing, the user gets a
                    ' message and no request is sent.
                    If _3cxext.Length > 0 And _3cxpin.Length > 0 And _3cxserver.Length > 0 Then
                        Dim url As String = "http://" & _3cxserver & ":5484/PbxAPI.aspx?func=make_call&from=" & _3cxext & "&to=" & _number & "&pin=" & _3cxpin
                        Dim Web As New JalveRix.clWeb
                        Dim Result As String = Web.GETResult(url)
                        If Result.Contains("Successful") Then
                            DirectCall = True
                        Else
                            mysql.Errorhandler("Error phonecall", Result, True)
                        End If
                    Else
                        MessageBox.Show("Geen 3cx server of extentie ingesteld voor deze computer", "3cx Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Catch ex As Exception
                    ' Cleanup in the Catch block closes whatever was still open when the exception
                    ' was raised, before the error is reported together with the query text.
                    If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
                    If con IsNot Nothing Then mysql.Close(con)
                    mysql.Errorhandler(ex.Message, ex.ToString, True, lsql)
                End Try

            End If

        Else
            MessageBox.Show("Geen 3CX VOIP licentie", "3CX", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Function
    ''' <summary>
    ''' The status text and wait cursor are set first, and DoEvents lets them appear before the form
    ''' is shown. The Finally block resets both even when showing the form fails. The form is
    ''' returned in every case.
    ''' </summary>
    Public Function GetReservationScreen() As ZenneRo.frmReservation
        lblStatus.Text = "Loading ..."
        Application.UseWaitCursor = True
        Dim frm As New ZenneRo.frmReservation
        Dim errordata As Boolean = False
        Dim screen As Byte = 0
        Try
            Application.DoEvents()

            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            If screen = 1 Then Res1Ready = 0
            If screen = 2 Then Res2Ready = 0
            mysql.Errorhandler(ex.Message, ex.ToString, False, "Error loading screen")
        Finally
            Application.UseWaitCursor = False
            lblStatus.Text = ""
        End Try
        Return frm
    End Function

    Private Sub VersturenGegevensCampingBarometerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersturenGegevensCampingBarometerToolStripMenuItem.Click
        If JalveRix.clGlobal.ST1(208) = True Then
            If JalveRix.clGlobal.ST3(120).Length > 0 Then
                Dim camping_barometer As New DormeRex.campingbarometer
                ' Passes the year and month of the previous month. Called in January, this gives
                ' December of the year before.
                camping_barometer.CreateXML(Now.AddMonths(-1).Year, Now.AddMonths(-1).Month)
            Else
                MessageBox.Show(IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(283), "Camping barometer id is niet ingegeven!") & vbLf & IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(284), "Algemene instellingen ==> ID cammping barometer)"), IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show(IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(285), "Geen toegang tot camping barometer site!") & vbLf & IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(286), "contact system adminstrator"), IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(17), "waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ImporterenKlantenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterenKlantenToolStripMenuItem.Click
        Dim frm As New DraveZa.frmImportcustomer
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub OverzichtToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OverzichtToolStripMenuItem3.Click
        Try
            Dim frm As New ZallaLio.frmListRenting
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub UITINToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UITINToolStripMenuItem.Click
        Try
            Dim frm As New ZallaLio.frmListRentingINOUT
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub PoetslijstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoetslijstToolStripMenuItem.Click
        Try
            Dim frm As New ZenneRo.frmListCleaning()
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub SupportAanvraagRegistrerenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportAanvraagRegistrerenToolStripMenuItem.Click
        Dim frm As New frmSupportRequest
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()

    End Sub
#Region "Exports"

    Private Sub AllesExporterenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllesExporterenToolStripMenuItem.Click
        Dim ofd As New FolderBrowserDialog
        ' The chosen folder is saved, and then customers, invoices and payments are exported into
        ' it in that order. DoEvents between the steps lets the window repaint.
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            Dim folder As String = ofd.SelectedPath
            CM.SaveRegister("ExpertM", "ExportFolder", folder)
            Dim xMexp As New DraveZa.ExpertM
            xMexp.ExportCustomers(IO.Path.Combine(folder, "klanten.txt"), False)
            Application.DoEvents()

            ' The invoice and payment file names carry a 14-digit timestamp, from year down to
            ' second, so repeated exports do not overwrite each other. The customer file always
            ' uses the same name.
            xMexp.ExportInvoices(IO.Path.Combine(folder, "Facturen(" & Format(Now, "yyyyMMddHHmmss") & ")"), False, True)
            Application.DoEvents()
            xMexp.ExportPaymentExpertM(IO.Path.Combine(folder, "Betalingen(" & Format(Now, "yyyyMMddHHmmss") & ")"), False)
            MessageBox.Show(IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(3139), "Alles geëxporteerd naar map ") & folder, IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        End If
    End Sub
#End Region
    Private Sub KascontroleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KascontroleToolStripMenuItem.Click
        ' Access is granted when CurrentUserFunction is 0 or 1, or when ST1(282) is True. Every
        ' other case gets the warning.
        If JalveRix.clGlobal.CurrentUserFunction = 0 Or JalveRix.clGlobal.CurrentUserFunction = 1 Or JalveRix.clGlobal.ST1(282) = True Then
            Dim frm As New ZenneRo.frmKasControl
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
        Else
            MessageBox.Show("Enkel mogelijk voor manager en administrator", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub OpbrengstPerObjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpbrengstPerObjectToolStripMenuItem.Click
        Dim frm As New CytaNo.frmListPerObject
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub DebetCreditPerKlantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebetCreditPerKlantToolStripMenuItem.Click
        Try
            Dim frm As New ZenneRo.frmCustomerPayStatus
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
            Application.DoEvents()
            frm.LoadOverviewCustomerList(True)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub ReserveringsNotasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringsNotasToolStripMenuItem.Click
        ' The connection is opened before the prompt, and Finally closes it even when the search
        ' text is empty. InputBox returns an empty string on Cancel, so Cancel skips the search.
        Dim con As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            Dim zoektext As String = InputBox("zoek :", "Zoek tekst in reserverings nota's", "")
            If zoektext.Length > 0 Then
                Dim frm As New ZallaLio.frmNotes
                frm.MdiParent = Me
                frm.Show()
                Application.DoEvents()
                ' The connection is closed as soon as LoadNotes returns, so the notes window must
                ' not keep using it after that.
                frm.LoadNotes(con, 4, 0, zoektext)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            mysql.Close(con)
        End Try
    End Sub
    Private Sub ReserveringViaRequestIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringViaRequestIDToolStripMenuItem.Click
        Dim lsql As String = ""
        Try
            Dim requestid As String = InputBox("Request ID:", "Geef de request id :", "")
            If requestid.Length > 0 Then
                ' The request id is matched anywhere inside flduuid. Any % or _ typed by the user
                ' also act as LIKE wildcards, so one search can return several rows.
                lsql = " select fldreservationid from tblwebmodule where flduuid like '%" & requestid.Replace("\", "\\").Replace("'", "\'") & "%';"

                Dim con As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    Dim rs As New ADODB.Recordset
                    rs.Open(lsql, con, 0, 1)
                    If rs.EOF = False Then
                        ' Every matching reservation is opened in turn through showreservation,
                        ' with DoEvents between them so each window can paint.
                        While rs.EOF = False
                            JalveRix.clGlobal.Mainform.showreservation(rs.Fields("fldreservationid").Value)
                            Application.DoEvents()
                            rs.MoveNext()
                        End While
                        rs.Close()
                    Else
                        MessageBox.Show("Er werd geen resevering gevonden met de ingegeven request!", IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(17), "Waarschuwing"))
                    End If
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, True, lsql)
                Finally
                    mysql.Close(con)
                End Try
            End If


        Catch ex As Exception
            ' The outer Catch handles failures from the prompt or from opening the connection.
            ' Query failures are reported by the inner Catch with the SQL text.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub WebRequestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebRequestToolStripMenuItem.Click
        showRequests()
    End Sub
    ''' <summary>
    ''' The menu item and the unhandled-request button both call this method, so both open the
    ''' request list the same way. GetList runs after the window is shown.
    ''' </summary>
    Public Sub showRequests()
        Try
            Dim frm As New ZallaLio.frmListRequest
            frm.MdiParent = Me
            frm.Show()
            Application.DoEvents()
            frm.GetList()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btUnhandledrequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUnhandledrequest.Click
        showRequests()

    End Sub

    Private Sub InternetModuleAANUITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetModuleAANUITToolStripMenuItem.Click
        Dim frm As New EvleVan.frmWebModuleInterface
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub TijdsregistratieVanPersonenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TijdsregistratieVanPersonenToolStripMenuItem.Click
        Dim frm As New EvleVan.frmTimeUsers
        frm.MdiParent = Me
        frm.Show()
    End Sub

End Class
