' A Windows form that charges a receipt amount to a card through CATCONNECTION. Load splits a
' semicolon-separated command line into database credentials, the receipt number, the amount in
' cents and the terminal. It then reads the card settings for that terminal from tblsettings3 and
' copies three of them into ST3. Pay sends an XML update with the negated amount. If the reply has
' no error, it marks the receipt's pay method in tblOfficial and starts Timer1, whose tick exits
' the application. Closing the form ends the process, so every Close call quits the program.
Imports JalveRix.clGlobal
Imports JalveRix
Imports DormeRex
Imports System.IO

Public Class frmCATCassys

    Dim Bonnumber As Long = 0 'Terminal bonnummer
    Dim amount As Double = 0 'bedrag af te rekenen
    Dim terminal As Integer = 0 'het default shift aka terminal id
    ''' <summary>
    ''' One helper object serves every database open and close in this form.
    ''' </summary>
    Dim mysql As New clMySQL

    ''' <summary>
    ''' Load fills these from tblsettings3 for the current terminal. Any setting without a row keeps
    ''' its empty default, and GetPicture needs all four FOTO values to be non-empty.
    ''' </summary>
    Dim CAT_IP As String = ""
    Dim CAT_PORTNUMBER As String = ""
    Dim CAT_TERMINAL As String = ""
    Dim CAT_FOTOHOST As String = ""
    Dim CAT_FOTODATABASE As String = ""
    Dim CAT_FOTOUID As String = ""
    Dim CAT_FOTOPWD As String = ""

    ''' <summary>
    ''' End stops the whole process, not just this form, so every Close call, including those on the
    ''' error paths in Load and btPay, ends the program.
    ''' </summary>
    Private Sub frmCATCassys_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Expects seven fields in the order server;database;user;password;receipt;cents;terminal. For
    ''' example, h;db;u;p;1234;250;2 gives receipt 1234, amount 2.5 and terminal 2. Too few fields,
    ''' or a non-numeric receipt, amount or terminal, throws; the outer handler then shows a message
    ''' and closes.
    ''' </summary>
    Private Sub frmCATCassys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'read parameters on the command line
        Dim strBoodschap As [String]
        Dim array() As String
        Try
            ' DoEvents processes pending messages while the connection form is visible. The form
            ' is then hidden but kept, because the button handlers use it to read and write cards.
            CATCONNECTION = New frmCATconnection
            CATCONNECTION.show()
            Application.DoEvents()
            CATCONNECTION.hide()

            strBoodschap = Command()
            array = Split(strBoodschap, ";")
            Server = array(0)
            Database = array(1)
            UID = array(2)
            PWD = array(3)
            Bonnumber = array(4)
            ' The amount arrives in cents, so 250 becomes 2.5.
            amount = array(5) / 100
            terminal = array(6)
            txtbonnumber.Text = Bonnumber
            txtamount.Text = amount
            txtstatus.Text = strBoodschap & vbCrLf

            Dim connection As ADODB.Connection = Nothing
            Dim rs As ADODB.Recordset = Nothing
            ' This inner handler catches settings errors, so an unreachable database only shows a
            ' message. The form stays open, and the CAT values stay empty or partly filled.
            Try
                'lees paramstrings van database
                connection = mysql.open("", "", "", "", True)
                rs = New ADODB.Recordset
                ' Each query reads one tag for this terminal. In order, tags 33 to 39 fill IP,
                ' port, terminal and the four photo database values.
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 33 & ";", connection)
                If rs.EOF = False Then
                    CAT_IP = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 34 & ";", connection)
                If rs.EOF = False Then
                    CAT_PORTNUMBER = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 35 & ";", connection)
                If rs.EOF = False Then
                    CAT_TERMINAL = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 36 & ";", connection)
                If rs.EOF = False Then
                    CAT_FOTOHOST = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 37 & ";", connection)
                If rs.EOF = False Then
                    CAT_FOTODATABASE = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 38 & ";", connection)
                If rs.EOF = False Then
                    CAT_FOTOUID = rs.Fields("fldvalue").Value
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldvalue from tblsettings3 where fldterminal = " & terminal & " and fldtag = " & 39 & ";", connection)
                If rs.EOF = False Then
                    CAT_FOTOPWD = rs.Fields("fldvalue").Value
                End If
                rs.Close()

                ' Only IP, port and terminal are copied into ST3, and btPay reads ST3(135) back as
                ' the printer name.
                mysql.Close(connection)

                'zet paramstrings
                ST3(132) = CAT_IP
                ST3(133) = CAT_PORTNUMBER
                ST3(135) = CAT_TERMINAL
                txtstatus.Text = txtstatus.Text & CAT_IP & " / " & CAT_PORTNUMBER & " / " & CAT_TERMINAL & vbCrLf

            Catch ex As Exception
                ' Closes only what is still open, because the failure may happen before the
                ' connection or a recordset exists.
                If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
                If connection IsNot Nothing AndAlso connection.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(connection)
                MsgBox("Cassys database is niet bereikbaar" & vbCrLf & ex.Message)
            End Try


        Catch ex As Exception
            MsgBox("Error loading CAT communication" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Waarschuwing")
            Close()
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Close()
    End Sub

    Private Sub btPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPay.Click
        Dim sMessage As String
        Dim sReply As String
        Dim sbedrag As String
        Dim sError As String

        ' Round removes floating-point error, so 0.29 * 100 = 28.999999999999996 gives 29. Trim
        ' drops the leading space that Str adds to positive numbers. For example, 2.5 gives "250",
        ' and the prefix then makes "-250", a debit on the card.
        sbedrag = Trim(Str(Math.Round(amount * 100, 0)))
        sbedrag = "-" & sbedrag
        sMessage = "<MESSAGE>" & "<update>" & _
                    "<variable><printername>" & ST3(135) & "</printername></variable>" & _
                    "<card><credits><credit><id>1</id><amount>" & sbedrag & "</amount></credit></credits></card>" & _
                    "</update></MESSAGE>"

        Try
            txtstatus.Text = txtstatus.Text & sMessage & vbCrLf
            ' WRITE sends the XML and returns the reply text, and GetXMLValue extracts its error
            ' element. Any non-empty error is reported as insufficient balance, whatever it
            ' contains.
            sReply = CATCONNECTION.WRITE(sMessage)
            txtstatus.Text = txtstatus.Text & sReply & vbCrLf
            sError = CATCONNECTION.GetXMLValue(sReply, "error")


            If sError.Length > 0 Then
                MsgBox("Sorry, bedrag op de kaart is ontoereikend!", MsgBoxStyle.Critical, "WAARSCHUWING")

            Else

                ' Reached only after the card reply had no error. The receipt matching Bonnumber
                ' gets pay method 13.
                txtstatus.Text = txtstatus.Text & "wegschrijven gegevens"
                Dim sqlBonnummer As String
                Dim connection As ADODB.Connection
                connection = mysql.open("", "", "", "", True)

                sqlBonnummer = " UPDATE tblOfficial SET fldPayMethod = 13 WHERE fldbonNumber = " & Bonnumber & " ;"
                connection.Execute(sqlBonnummer)
                mysql.Close(connection)

                ' Exit is deferred to Timer1's first tick, so the status text stays on screen
                ' until then.
                Timer1.Enabled = True

            End If
        Catch ex As Exception
            ' Any exception shows a message and closes the program. This includes a failed
            ' tblOfficial update that happens after the card write has already returned.
            MsgBox("Error bij uitvoeren van betaling", MsgBoxStyle.Critical, "Waarschuwing")
            Close()
        End Try
    End Sub

    Private Sub btReadCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadCard.Click
        'kaart lezen en opladen gegevens

        txtstatus.Text = txtstatus.Text & "inlezen kaart" & vbCrLf

        ' lCardID starts at 0. The ID box shows its value after getCardAmount, which is 0 if the
        ' call leaves it unchanged.
        Dim lCardID As Long = 0

        txtcurrentamount.Text = CATCONNECTION.getCardAmount(lCardID)
        txtCARDID.Text = lCardID

        If Not lCardID = 0 Then
        End If

    End Sub

    ''' <summary>
    ''' Does nothing unless all four photo settings are present. Otherwise it writes the card's
    ''' first foto row to the Pictures folder as &lt;cardid&gt;.jpg, so card 4711 gives 4711.jpg and
    ''' replaces any earlier file. It then loads that file into PictureBox1. Any exception is
    ''' ignored, leaving the picture box as it was.
    ''' </summary>
    Private Sub GetPicture(ByVal lCardID As Long)
        'get foto from cassys db and save it in My Pictures as cardid.jpg

        If CAT_FOTOHOST.Length > 0 And CAT_FOTODATABASE.Length > 0 And CAT_FOTOUID.Length > 0 And CAT_FOTOPWD.Length > 0 Then
            Try
                Dim sFilename As String
                '------------------------------------------------------------------------
                sFilename = My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & lCardID & ".jpg"

                Dim rs2 As Object = New ADODB.Recordset
                Dim connection As ADODB.Connection
                connection = mysql.open(CAT_FOTOHOST, CAT_FOTODATABASE, CAT_FOTOUID, CAT_FOTOPWD, True)

                rs2.Open(" select foto from foto where cardid = " & lCardID & ";", connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not rs2.EOF Then
                    Dim binaryStream As New ADODB.Stream
                    binaryStream.Type = 1  'adTypeBinary

                    binaryStream.Open()
                    binaryStream.Write(rs2("foto").Value)
                    binaryStream.SaveToFile(sFilename, 2) 'adSaveCreateOverWrite
                    binaryStream.Close()
                    binaryStream = Nothing
                    PictureBox1.Load(sFilename)
                End If

                rs2.Close()
                mysql.Close(connection)

            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.DoubleClick
        ' Double-clicking shows or hides the status log that Load, btPay and btReadCard append to.
        txtstatus.Visible = Not (txtstatus.Visible)
    End Sub

    ''' <summary>
    ''' Only btPay enables this timer, after a successful payment. The first tick ends the
    ''' application.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Application.Exit()
    End Sub
End Class
