' Builds customer address labels in a preview document and sends raw command strings to a receipt
' printer through Epsonprn. PrintLabels looks up each customer id and fills a text array. It then
' draws every tblfields layout row at a grid position worked out from ST2 settings, and either
' shows the preview or hands it to PrintVirtual. Every raw output in this file goes through
' prnPrint to the printer named by ST3(106), between OpenPrint and ClosePrint on the same
' Epsonprn. Most methods that catch errors pass them to mysql.Errorhandler instead of rethrowing.
Imports System.Drawing.Printing

Partial Public Class clPrintPreview

    ''' <summary>
    ''' Shows an already built PrintDocument in a new preview form, as an MDI child of Mainform.
    ''' </summary>
    Public Sub PreviewTX(ByVal document As PrintDocument)
        Try
            Dim dotx As New frmPreview

            dotx.C1PrintPreviewControl1.Document = document

            dotx.MdiParent = Mainform
            dotx.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Public Sub PrintLabels(ByVal dbconn As ADODB.Connection, ByVal cArray() As Long)
        Try
            'multple rows
            Dim col As Integer
            Dim row As Integer
            ' Column pitch is ST2(105) split over ST2(107) columns and divided by 15, and the
            ' Integer assignment rounds it. For example, 18000 / 3 / 15 gives 400.
            Dim pagevery As Integer = ST2(105) / ST2(107) / 15  'load into memory from the printer config
            ' Row pitch is worked out the same way from ST2(106) over ST2(108) rows.
            Dim inespage As Integer = ST2(106) / ST2(108) / 15
            Dim breedte As Integer
            Dim hoogte As Integer
            Dim rs As ADODB.Recordset
            Dim lstr As String

            Dim preview As New frmPreview
            preview.doc.DocumentInfo.Author = "velsarix"
            preview.doc.DocumentInfo.Title = "labels"

            ' A4 portrait with zero margins, so label offsets are measured from the paper edge.
            preview.doc.PageLayout.PageSettings.PaperKind = Drawing.Printing.PaperKind.A4
            preview.doc.PageLayout.PageSettings.Landscape = False
            preview.doc.PageLayout.PageSettings.BottomMargin = "0mm"
            preview.doc.PageLayout.PageSettings.TopMargin = "0mm"
            preview.doc.PageLayout.PageSettings.LeftMargin = "0mm"
            preview.doc.PageLayout.PageSettings.RightMargin = "0mm"

            preview.doc.AllowNonReflowableDocs = True
            preview.doc.StartDoc()

            row = 1
            col = 1
            ' row and col track the grid cell for the current label, starting at the top-left cell
            ' (1,1). An empty cArray produces a document with no labels.
            For Each id In cArray

                ' The left edge is the ST2(109) offset plus (col - 1) column pitches. With an
                ' offset of 0 and a pitch of 400, col 2 starts at 400.
                breedte = (ST2(109) / 15) + (col * pagevery) - pagevery
                hoogte = (ST2(110) / 15) + (row * inespage) - inespage
                rs = New ADODB.Recordset
                lstr = "select tblcustomerids.fldtitle,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldstate,(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry,(SELECT trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1,' ',tblcustomercontacts.fldfirstname2))as name from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldsociety AND fldindex = 0) as fldsociety from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where tblcustomerids.fldcustomerid = " & id & ";"
                rs.Open(lstr, dbconn, 0, 1)
                ' Slot 0 is never filled and slots 1 to 15 hold the text variants, chosen later by
                ' tblfields.fldid. If the customer row is missing, every slot stays Nothing.
                Dim contactText(DoubleHeight - 1) As String

                If Not rs.EOF Then
                    contactText(1) = rs.Fields("fldtitle").Value.ToString
                    contactText(2) = rs.Fields("fldname").Value.ToString
                    contactText(3) = rs.Fields("fldfirstname1").Value.ToString
                    contactText(4) = Trim(rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value)
                    contactText(5) = Trim(rs.Fields("fldfirstname1").Value & " " & rs.Fields("fldname").Value)
                    contactText(6) = Trim(rs.Fields("fldtitle").Value & " " & rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value)
                    contactText(7) = Trim(rs.Fields("fldtitle").Value & " " & rs.Fields("fldfirstname1").Value & " " & rs.Fields("fldname").Value)
                    contactText(8) = rs.Fields("fldadress").Value.ToString
                    contactText(9) = rs.Fields("fldzipcode").Value.ToString
                    contactText(10) = rs.Fields("fldcity").Value.ToString
                    contactText(11) = rs.Fields("fldstate").Value.ToString
                    contactText(12) = rs.Fields("fldcountry").Value.ToString
                    contactText(13) = Trim(rs.Fields("fldzipcode").Value & " " & rs.Fields("fldcity").Value)
                    contactText(14) = Trim(rs.Fields("fldcountry").Value & " - " & rs.Fields("fldzipcode").Value & " " & rs.Fields("fldcity").Value)
                    ' Uses the society contact's name when one exists, and the customer title
                    ' otherwise.
                    contactText(15) = IIf(IsDBNull(rs.Fields("fldsociety").Value), rs.Fields("fldtitle").Value, rs.Fields("fldsociety").Value).ToString

                End If
                rs.Close()

                ' The same layout rows are fetched again for every label, and each row places one
                ' contactText entry.
                lstr = " select * from tblfields WHERE fldtype = " & 1 & ";"
                rs = New ADODB.Recordset
                rs.Open(lstr, dbconn, 0, 3)
                While Not rs.EOF

                    ' Layout positions are stored in twips and converted by twipstomm, then added
                    ' to the cell origin.
                    Dim meh As Integer = breedte + twipstomm(rs.Fields("fldleft").Value)

                    Dim blaat As Integer = hoogte + twipstomm(rs.Fields("fldtop").Value)
                    Dim fc As Byte = GetFontStyle(rs.Fields("fldfontbold").Value, rs.Fields("fldfontitalic").Value, rs.Fields("fldfontunderline").Value, rs.Fields("fldfontstrikethru").Value)
                    Dim printfont As Font
                    printfont = New Font(rs.Fields("fldfontname").Value.ToString, rs.Fields("fldfontsize").Value, fc, GraphicsUnit.Point)
                    preview.doc.RenderDirectText(meh & "mm", blaat & "mm", contactText(rs.Fields("fldid").Value), "", printfont, System.Drawing.Color.FromArgb(rs.Fields("fldfontcolor").Value), 0)

                    rs.MoveNext()
                End While

                rs.Close()

                ' Advances the grid. After the last column of the last row, it starts a new page
                ' at (1,1). After the last column of any other row, it wraps to column 1 of the
                ' next row. Otherwise it moves one column right.
                If row = ST2(108) And col = ST2(107) Then
                    row = 1 : col = 1
                    'Start a new page
                    preview.doc.NewPage()
                ElseIf col = ST2(107) And row < ST2(108) Then
                    col = 1 : row = row + 1
                Else
                    col = col + 1
                End If

            Next
            'Close the document and render the last pages
            preview.doc.EndDoc()

            ' When VIRTUAL is set, the finished preview goes to PrintVirtual instead of being
            ' shown on screen.
            If Not VIRTUAL Then
                preview.MdiParent = Mainform
                preview.Show()
            Else
                PrintVirtual(preview)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Divides by 15 and then scales by 210/794, and CInt rounds the result. For example, 1500
    ''' gives 100, then 26.45, then 26.
    ''' </summary>
    Public Function twipstomm(ByVal lvalue As Single) As Integer
        Dim mm As Single
        Dim twips As Single
        twips = lvalue / 15
        mm = 210 * twips / 794

        twipstomm = CInt(mm)

    End Function

    ''' <summary>
    ''' Counts the processes with this name: the upper bound of the returned array plus one, which
    ''' is 0 for an empty array. Any exception also returns 0.
    ''' </summary>
    Public Function ProcessesRunning(ByVal ProcessName As String) As Integer
        Try
            Return Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1
        Catch
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Concatenates the tblpos rows of type lType in fldsort order. Each row becomes a group of
    ''' control sequences followed by its description and a line feed.
    ''' </summary>
    Private Function TicketHF(ByVal dbconn As ADODB.Connection, ByVal lType As Byte) As String
        TicketHF = ""
        Try
            Dim rs As New ADODB.Recordset

            rs.Open(" SELECT * FROM tblpos where fldtype = " & lType & " ORDER BY fldsort;", dbconn, 0, 1)

            While Not rs.EOF
                ' Alignment values 0, 1 and 2 are sent as ASCII digits after the same two-byte
                ' prefix. Any other value sends nothing, so the previous row's alignment carries
                ' over.
                If rs.Fields("fldalignment").Value = "0" Then
                    TicketHF = TicketHF & ChrW(27) & ChrW(97) & "0"
                ElseIf rs.Fields("fldalignment").Value = "2" Then
                    TicketHF = TicketHF & ChrW(27) & ChrW(97) & "2"
                ElseIf rs.Fields("fldalignment").Value = "1" Then
                    TicketHF = TicketHF & ChrW(27) & ChrW(97) & "1"
                End If
                If rs.Fields("fldunderline").Value = "0" Then
                    TicketHF = TicketHF & ChrW(27) & ChrW(45) & ChrW(0)
                Else

                    TicketHF = TicketHF & ChrW(27) & ChrW(45) & ChrW(1)
                End If
                ' fldwide is used as a Boolean and chooses between two fixed print-mode bytes.
                If rs.Fields("fldwide").Value Then
                    TicketHF = TicketHF & ChrW(27) & ChrW(33) & ChrW(56)
                Else

                    TicketHF = TicketHF & ChrW(27) & ChrW(33) & ChrW(0)
                End If
                TicketHF += rs.Fields("flddescription").Value & Chr(10)

                rs.MoveNext()
            End While
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Finally runs even after an error, so the returned string always ends with the same
            ' reset sequence and the next output starts from known settings.
            TicketHF = TicketHF & ChrW(27) & ChrW(33) & ChrW(0) & ChrW(27) & ChrW(97) & "0"
        End Try
    End Function

    Public Sub OpenDrawer()
        Try
            ' Only sends the drawer sequence when either of the ST1(78) or ST1(79) flags is set.
            If ST1(78) Or ST1(79) Then
                Dim prn As New Epsonprn

                prn.OpenPrint(ST3(106))
                Dim lstr = ChrW(27) & ChrW(64) & ChrW(27) & ChrW(112) & ChrW(0) & ".}"

                prnPrint(lstr, prn, ST3(106))

                prn.ClosePrint()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only if every write and the close succeed. Exceptions are swallowed and give
    ''' False.
    ''' </summary>
    Public Function PrintCatSwimmingPoolBarcode(ByVal barcode As String, ByVal description As String) As Boolean
        Dim lPrint As Boolean = False

        Try

            Dim prn As New Epsonprn
            prn.OpenPrint(ST3(106))
            ' The inner Finally closes the printer even when a write fails, before the outer Catch
            ' turns the failure into False.
            Try
                prnPrint(Chr(27) & Chr(97) & Chr(49) & Chr(27) & Chr(33) & Chr(56) & "ZWEMBAD" & Chr(27) & Chr(33) & Chr(0) & ChrW(10), prn, ST3(106))
                prnPrint(Chr(27) & Chr(97) & Chr(48) & ChrW(10) & "Datum : " & Chr(27) & ChrW(45) & ChrW(1) & Format(Now.Date, "dd/MM/yyyy") & ChrW(27) & ChrW(45) & ChrW(0) & ChrW(10), prn, ST3(106))
                prnPrint(ChrW(27) & "w" & ChrW(1) & description & ChrW(27) & "w" & ChrW(0) & ChrW(10) & ChrW(10), prn, ST3(106))
                ' The barcode uses height 120, width 2, font 0 and position 2, as passed to
                ' getBarcodeStr.
                prnPrint(getBarcodeStr(120, 2, 0, 2, barcode) & ChrW(10), prn, ST3(106))
                prnPrint(ChrW(10) & ChrW(10) & ChrW(10) & ChrW(10) & ChrW(10) & ChrW(27) & ChrW(105) & ChrW(13) & ChrW(10), prn, ST3(106))

            Finally
                prn.ClosePrint()
            End Try
            lPrint = True

        Catch ex As Exception
        End Try
        Return lPrint
    End Function

    ''' <summary>
    ''' Each setting is sent as one character after a ChrW(29) prefix and a command letter. The
    ''' message is sent after "E" and a single character whose code equals msg.Length, so the data
    ''' length is carried in that character.
    ''' </summary>
    Public Function getBarcodeStr(ByVal bar_height As Byte, _
                                ByVal bar_width As Byte, _
                                ByVal bar_font As Byte, _
                                ByVal bar_pos As Byte, _
                                ByVal msg As String) As String
        Dim Str As String = ""
        Str = ChrW(29) & "h" & Chr(bar_height)
        Str &= ChrW(29) & "w" & Chr(bar_width)
        Str &= ChrW(29) & "f" & Chr(bar_font)
        Str &= ChrW(29) & "H" & Chr(bar_pos)
        Str &= ChrW(29) & "k" & "E" & Chr(msg.Length)
        Str &= msg & ChrW(0) & ChrW(13) & ChrW(10)
        Str &= ChrW(29) & "d" & ChrW(3) & ChrW(13) & ChrW(10)
        Str &= ChrW(29) & "@"
        Return Str
    End Function

    ''' <summary>
    ''' Prints the type 1 rows, two lines holding a single space, then the type 2 rows. The function
    ''' result is never set after the initial "", so it always returns an empty string.
    ''' </summary>
    Public Function TicketHeaderFooterTest(ByVal dbconn As ADODB.Connection) As String
        TicketHeaderFooterTest = ""
        Try
            Dim prn As New Epsonprn
            prn.OpenPrint(ST3(106))

            prnPrint(TicketHF(dbconn, 1), prn, ST3(106))
            prnPrint(" ", prn, ST3(106))
            prnPrint(" ", prn, ST3(106))
            prnPrint(TicketHF(dbconn, 2), prn, ST3(106))

            prn.ClosePrint()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Function

    ''' <summary>
    ''' Every line gets one extra line feed. Strings that already end in a line feed, such as
    ''' TicketHF output, therefore print a blank line after them.
    ''' </summary>
    Public Sub prnPrint(ByVal Line As String, ByVal prn As Epsonprn, ByVal printerdriver As String)

        prn.SendStringToPrinter(printerdriver, Line & ChrW(10))

    End Sub


End Class
