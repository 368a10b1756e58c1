' Shared helpers for the forms: twip and pixel conversion through the screen's logical DPI, color
' byte and font-style bit packing, filling combo boxes with lstItem entries and mapping between
' their IDs and descriptions, and saving per-terminal settings into three settings tables. It also
' wraps the search and payment dialogs. Each wrapper creates a form, and if its Init needs data,
' borrows a connection from the shared clMySQL field and closes it in a Finally before ShowDialog.
' It then returns the chosen ID, or 0 when the dialog is cancelled. Helpers that catch exceptions
' report them through clMySQL.Errorhandler and fall through to their return type's default value.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Public Class Procedures

        ''' <summary>
        ''' Raster operation code that makes BitBlt copy source pixels straight to the destination.
        ''' </summary>
        Const SRCCOPY As Integer = &HCC0020

        ''' <summary>
        ''' GetDeviceCaps indexes for horizontal and vertical pixels per logical inch; the DIRECTION
        ''' constants below choose between them.
        ''' </summary>
        Const LOGPIXELSX = 88
        Const LOGPIXELSY = 90
        Public Const DIRECTION_VERTICAL = 1
        Public Const DIRECTION_HORIZONTAL = 0

    ''' <summary>
    ''' One shared helper instance, used for error reporting and for opening and closing the
    ''' connections the dialog wrappers need.
    ''' </summary>
    Private mysql As New clMySQL


    Private Declare Auto Function BitBlt Lib "gdi32.dll" _
            (ByVal hdcDest As IntPtr, _
            ByVal nXDest As Integer, _
            ByVal nYDest As Integer, _
            ByVal nWidth As Integer, _
            ByVal nHeight As Integer, _
            ByVal hdcSrc As IntPtr, _
            ByVal nXSrc As Integer, _
            ByVal nYSrc As Integer, _
            ByVal dwRop As Integer) As Boolean


    Private Declare Function apiGetDC Lib "user32" Alias "GetDC" (ByVal hwnd As IntPtr) As IntPtr

    Private Declare Function apiReleaseDC Lib "user32" Alias "ReleaseDC" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer

    Private Declare Function apiGetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' A twip is 1/1440 inch, so pixels are twips / 1440 times the screen's DPI; at 96 DPI, 720
    ''' twips gives 0.5 * 96 = 48 pixels. Any lngDirection other than DIRECTION_HORIZONTAL uses the
    ''' vertical DPI.
    ''' </summary>
    Function fTwipsToPixels(lngTwips As Long, lngDirection As Long) As Long


        Try
            Dim lngRet As Long
            Dim lngRes As Long

            ' lngRet first holds the screen DC handle, then ReleaseDC's return code, and finally
            ' the converted value.
            lngRet = 0&

            'Get screen device context
            lngRet = apiGetDC(0&)

            If lngDirection = DIRECTION_HORIZONTAL Then
                'Get the number of x pixels per logical inch.
                lngRes = apiGetDeviceCaps(lngRet, LOGPIXELSX)
            Else
                'Get the number of y pixels per logical inch.
                lngRes = apiGetDeviceCaps(lngRet, LOGPIXELSY)
            End If

            'Free the device context
            lngRet = apiReleaseDC(0&, lngRet)

            'Convert from twips.
            lngRet = (lngTwips / 1440) * lngRes

            ' Assigning the Double product to a Long rounds it to the nearest whole pixel. If an
            ' exception is reported, the function returns 0.
            Return lngRet

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try


    End Function

    ''' <summary>
    ''' Inverse of fTwipsToPixels: 96 pixels at 96 DPI gives 96 * 1440 / 96 = 1440 twips. A DPI of 0
    ''' would make the division fail, and the Catch then returns 0.
    ''' </summary>
    Function fPixelsToTwips(lngPixels As Long, lngDirection As Long) As Long


        Try


            Dim lngRet As Long
            Dim lngRes As Long

            lngRet = 0&

            'Get screen device context
            lngRet = apiGetDC(0&)

            If lngDirection = DIRECTION_HORIZONTAL Then
                'Get the number of x pixels per logical inch.
                lngRes = apiGetDeviceCaps(lngRet, LOGPIXELSX)
            Else
                'Get the number of y pixels per logical inch.
                lngRes = apiGetDeviceCaps(lngRet, LOGPIXELSY)
            End If

            'Free the device context
            lngRet = apiReleaseDC(0&, lngRet)

            'Convert to twips.
            lngRet = (lngPixels * 1440) / (lngRes)


            Return lngRet

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function


    ''' <summary>
    ''' Copies the form, including its border and title bar, into a new bitmap of the form's full
    ''' size. The source is the client-area DC, so negative source offsets reach back into the
    ''' non-client frame.
    ''' </summary>
    Private Function GetFormImage(ByVal lform As Form) As Bitmap
        Dim dc = lform.CreateGraphics
        Dim result As New Bitmap(lform.Size.Width, lform.Size.Height, dc)
        Dim dcresult = Graphics.FromImage(result)
        Dim dcfrom = dc.GetHdc
        Dim dcto = dcresult.GetHdc
        ' The non-client sizes are the differences between the window size and the client size.
        ' For example, a width of 816 with a client width of 800 gives 16.
        Dim clwidth As Integer = lform.Width - lform.ClientRectangle.Width
        Dim clHeight As Integer = lform.Height - lform.ClientRectangle.Height
        ' Half the horizontal frame is taken as one side border, e.g. 8. The vertical offset is
        ' the whole vertical frame minus that border, taken as title bar plus top border: with a
        ' height of 639 and a client height of 600 it is 39 - 8 = 31.
        Dim xadj As Integer = clwidth \ 2
        Dim yadj As Integer = clHeight - xadj
        ' Copying from (-8, -31) relative to the client origin starts at the window's outer
        ' top-left corner.
        BitBlt(dcto, 0, 0, lform.ClientRectangle.Width + clwidth, lform.ClientRectangle.Height + clHeight, dcfrom, -xadj, -yadj, SRCCOPY)
        dc.ReleaseHdc(dcfrom)
        dcresult.ReleaseHdc(dcto)
        dc.Dispose()
        dcresult.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' Num 1 selects the lowest byte of the value and Num 3 the highest of the three.
    ''' </summary>
    Public Function GetRGB(ByVal RGBval As Long, ByVal Num As Integer) As Integer
        Dim lcolor As Integer = -1
        ' Only Num 1 to 3 and a value from 0 to &HFFFFFF are accepted; anything else returns -1. \
        ' binds tighter than And. For example, &H123456 with Num 2 gives &H1234 And &HFF = &H34.
        If (Num > 0 And Num < 4) And (RGBval > -1 And RGBval < &H1000000) Then lcolor = RGBval \ (256 ^ (Num - 1)) And &HFF&
        Return lcolor
    End Function

    ''' <summary>
    ''' Appends entries with IDs 0 to 3 without clearing the list first. IIf evaluates both
    ''' branches, so _TL runs even when _ML is False.
    ''' </summary>
    Public Sub LoadLanguages(ByVal lCombo As ComboBox)
        lCombo.Items.Add(New lstItem(0, IIf(_ML, _TL(3104), "Nederlands")))
        lCombo.Items.Add(New lstItem(1, IIf(_ML, _TL(3105), "Frans")))
        lCombo.Items.Add(New lstItem(2, IIf(_ML, _TL(3106), "Engels")))
        lCombo.Items.Add(New lstItem(3, IIf(_ML, _TL(3107), "Duits")))


    End Sub


    ''' <summary>
    ''' Returns the position of the first item whose ID matches, for example to select an entry by
    ''' ID from LoadLanguages or LoadPaperBins. Every item must be an lstItem, or the assignment
    ''' inside the loop throws.
    ''' </summary>
    Public Function GetIndex(ByVal lobject As ComboBox, ByVal ID As Long) As Integer
        Dim lfound As Boolean = False
        Dim i As Integer
        Dim litem As lstItem
        For i = 0 To lobject.Items.Count - 1
            litem = lobject.Items(i)
            If litem.GetID = ID Then
                lfound = True
                Return i
            End If
        Next
        ' The loop returns as soon as a match is found, so reaching this point means nothing
        ' matched and -1 follows.
        If lfound = True Then Return i
        Return -1
    End Function

    ''' <summary>
    ''' Parses the text before the first "#" as an integer, so "12#upgrade.sql" yields 12. A name
    ''' without "#" is parsed whole, and non-numeric text makes CInt throw, which is not caught
    ''' here.
    ''' </summary>
    Public Function getVerionFromfile(ByVal lfilename As String) As Integer
        Dim lparts() As String
        lparts = Split(lfilename, "#")
        Return CInt(lparts(0))
    End Function

    ''' <summary>
    ''' Joins descriptions with "|" in list order, so "Cash" and "Card" become "Cash|Card".
    ''' ColComboID and ColComboDescription map entries from the same list back to IDs and
    ''' descriptions.
    ''' </summary>
    Public Function BuildColCombo(ByVal lList As List(Of lstItem)) As String
        Dim lText As String = ""
        For Each lstructure In lList

            If lText.Length = 0 Then
                lText = lstructure.GetDescription
            Else
                lText = lText & "|" & lstructure.GetDescription
            End If

        Next
        Return lText
    End Function

    ''' <summary>
    ''' Returns the ID of the first item whose description matches exactly, or 0 when none does. An
    ''' item that really has ID 0 therefore looks the same as no match.
    ''' </summary>
    Public Function ColComboID(ByVal llist As List(Of lstItem), ByVal lDescription As String) As Long
        Dim lID As Long = 0

        For Each lstructure In llist
            If lDescription = lstructure.GetDescription Then
                lID = lstructure.GetID
                Exit For
            End If
        Next

        Return lID
    End Function

    ''' <summary>
    ''' Reverse of ColComboID: the first description with the given ID, or an empty string when none
    ''' matches.
    ''' </summary>
    Public Function ColComboDescription(ByVal llist As List(Of lstItem), ByVal lID As Long) As String

        Dim Ldescription As String = ""

        For Each lstructure In llist
            If lID = lstructure.GetID Then
                Ldescription = lstructure.GetDescription
                Exit For
            End If
        Next

        Return Ldescription

    End Function

    ''' <summary>
    ''' Packs the four flags into bits: bold 1, italic 2, underline 4, strikeout 8. Bold plus
    ''' underline gives 5, and the maximum of 15 fits in a Byte.
    ''' </summary>
    Public Function GetFontStyle(ByVal lBold As Boolean, ByVal lItalic As Boolean, ByVal lfontunderline As Boolean, ByVal lfontStrikeThru As Boolean) As Byte

        Dim lfontstyle As Byte = 0


        ' The string "0" is converted to the Boolean False for the comparison, so each test is
        ' true only when its flag is set.
        If lBold <> "0" Then
            lfontstyle = lfontstyle + &H1
        End If

        If lItalic <> "0" Then
            lfontstyle = lfontstyle + &H2
        End If

        If lfontunderline <> "0" Then
            lfontstyle = lfontstyle + &H4
        End If


        If lfontStrikeThru <> "0" Then
            lfontstyle = lfontstyle + &H8
        End If

        Return lfontstyle

    End Function

    ''' <summary>
    ''' Lists installed printers in the order the system reports them. Clearing the items first
    ''' means nothing is selected unless a printer name equals lDefault exactly.
    ''' </summary>
    Public Sub LoadPrinters(ByVal lList As ComboBox, Optional ByVal lDefault As String = "")

        lList.Items.Clear()
        For Each sprinter In Printing.PrinterSettings.InstalledPrinters
            Dim lprinter As String = CStr(sprinter)
            lList.Items.Add(lprinter)
            If lprinter = lDefault Then
                lList.SelectedIndex = lList.Items.IndexOf(lprinter)
            End If
        Next

    End Sub

    ''' <summary>
    ''' IDs 1 to 13 are added in order, so each entry's index is its ID minus 1. The default 7
    ''' selects index 6, "Windows Default Feeder".
    ''' </summary>
    Public Sub LoadPaperBins(ByVal llist As ComboBox, Optional ByVal lDefault As Byte = 7)

        Try
            llist.Items.Clear()
            llist.Items.Add(New lstItem(1, "Upper Bin"))
            llist.Items.Add(New lstItem(2, "Lower Bin"))
            llist.Items.Add(New lstItem(3, "Middle Bin"))
            llist.Items.Add(New lstItem(4, "Manual insertion"))
            llist.Items.Add(New lstItem(5, "Enveloppe Feeder"))
            llist.Items.Add(New lstItem(6, "Enveloppe Feeder Manual"))
            llist.Items.Add(New lstItem(7, "Windows Default Feeder"))
            llist.Items.Add(New lstItem(8, "Tractor Feeder"))
            llist.Items.Add(New lstItem(9, "Small Paper Bin"))
            llist.Items.Add(New lstItem(10, "Large Paper Bin"))
            llist.Items.Add(New lstItem(11, "Large Capacity Feeder"))
            llist.Items.Add(New lstItem(12, "Attached Casette Feeder"))
            llist.Items.Add(New lstItem(13, "Form Source "))
            ' A default of 0 gives index -1, which leaves nothing selected. A value above 13
            ' throws an out-of-range exception, which the Catch reports.
            llist.SelectedIndex = lDefault - 1
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Field order follows the Win32 CURRENCYFMT structure, which GetCurrencyFormat receives by
    ''' reference to override the locale's currency formatting.
    ''' </summary>
    Public Structure CURRENCYFMT
        Dim NumDigits As Long
        Dim LeadingZero As Long
        Dim Grouping As Long
        Dim lpDecimalSep As String
        Dim lpThousandSep As String
        Dim NegativeOrder As Long
        Dim PositiveOrder As Long
        Dim lpCurrencySymbol As String
    End Structure

    ''' <summary>
    ''' ANSI entry point; the formatted text is written into lpCurrencyStr, whose capacity in
    ''' characters is given by cchCurrency.
    ''' </summary>
    Public Declare Function GetCurrencyFormat Lib "kernel32" Alias "GetCurrencyFormatA" _
        (ByVal Locale As Integer, ByVal dwFlags As Integer, _
        ByVal lpValue As String, ByRef lpFormat As CURRENCYFMT, _
        ByVal lpCurrencyStr As String, ByVal cchCurrency As Integer) As Integer

    ''' <summary>
    ''' Stores a Boolean setting for the current terminal as 0 or 1, keyed by the enum's integer
    ''' value. MySQL REPLACE removes any row that clashes on a primary or unique key before
    ''' inserting, so repeated saves overwrite rather than add rows when such a key covers terminal
    ''' and id.
    ''' </summary>
    Public Sub Save1(ByVal dbconn As ADODB.Connection, ByVal id As S1, ByVal value As Boolean)
        If value = False Then
            dbconn.Execute(" replace into tblsettings1 (fldterminal,fldid,fldvalue)values(" + CStr(intTerminal) + "," + CStr(CInt(id)) + ",0);")
        Else
            dbconn.Execute(" replace into tblsettings1 (fldterminal,fldid,fldvalue)values(" + CStr(intTerminal) + "," + CStr(CInt(id)) + ",1);")
        End If
    End Sub

    Public Sub Save2(ByVal dbconn As ADODB.Connection, ByVal id As S2, ByVal value As Double)
        ' Str always writes a period as the decimal separator, whatever the regional settings, and
        ' adds a leading space for non-negative numbers: 2.5 becomes " 2.5", which is still valid
        ' SQL.
        dbconn.Execute(" replace into tblsettings2 (fldterminal,fldid,fldvalue)values(" + CStr(intTerminal) + "," + CStr(CInt(id)) + "," + Str(value) + ");")
    End Sub

    ''' <summary>
    ''' The text value goes in as a bound parameter instead of being concatenated into the
    ''' statement. A Nothing value throws at value.Length, and nothing here catches it.
    ''' </summary>
    Public Sub Save3(ByVal dbconn As ADODB.Connection, ByVal id As S3, ByVal value As String)
        Dim lcmd As New ADODB.Command
        lcmd.ActiveConnection = dbconn
        lcmd.CommandText = " replace into tblsettings3 (fldterminal,fldid,fldvalue)values(" + CStr(intTerminal) + "," + CStr(CInt(id)) + ",?);"
        ' Math.Max keeps the declared parameter size at 1 or more, so an empty value still gets a
        ' positive length.
        lcmd.Parameters.Append(lcmd.CreateParameter("fldvalue", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(value.Length, 1), value))
        lcmd.Execute()
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms with OK. Cancel returns False, and so does an
    ''' error, after it is reported.
    ''' </summary>
    Public Function PayRegistration(Optional ByVal lInvoiceID As Long = 0, Optional ByVal lcustomerID As Long = 0, Optional ByVal lReservationID As Long = 0, Optional lamount As Double = 0) As Boolean

            Try

            Using lform As New frmPayRegistration
                Dim lconn As ADODB.Connection = mysql.open()
                ' The connection is needed only while Init loads data. Finally closes it even if
                ' Init throws, so it is never held open while the dialog is shown.
                Try
                    lform.Init(lconn, lInvoiceID, lcustomerID, lReservationID)
                Finally
                    mysql.Close(lconn)
                End Try

                ' A nonzero amount is pre-filled in the registration box as currency-formatted
                ' text.
                If lamount <> 0 Then
                    Dim lCommon As New JalveRix.clCommon
                    lform.txtRegistration.Text = lCommon.GetCurformat(lamount)
                End If
                If lform.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function

    ''' <summary>
    ''' Returns the selected invoice ID, or 0 when the dialog is cancelled or an error is reported.
    ''' </summary>
    Public Function SelectInvoice(Optional ByVal lcustomer As Long = 0, Optional ByVal lReservation As Long = 0) As Long

        Dim lresult As Long = 0
        Try

            Dim lform As New frmSearchInvoice
            lform.Init(lcustomer, lReservation, False)
            lform.ShowDialog()
            If lform.DialogResult = Windows.Forms.DialogResult.OK Then
                lresult = lform.result
            End If
            lform.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

        Return lresult

    End Function

    ''' <summary>
    ''' Returns the IDs from column 1 of every selected grid row, starting from row 1. The order is
    ''' top to bottom when rbSortAsc is checked and bottom to top otherwise.
    ''' </summary>
    Public Function SelectInvoices(Optional ByVal lcustomer As Long = 0, Optional ByVal lreservation As Long = 0) As Array

        ' Starts as {0}, so a cancelled dialog, an empty selection or an error returns a
        ' one-element array holding 0 rather than an empty one.
        Dim lresult() As Long = {0}
        Dim lcounter As Integer = 0
        Try
            Dim lform As New frmSearchInvoice
            lform.Init(lcustomer, lreservation, True)
            If lform.ShowDialog = Windows.Forms.DialogResult.OK Then

                If lform.rbSortAsc.Checked Then
                    For i = 1 To lform.vsInvoice.Rows.Count - 1
                        If lform.vsInvoice.Rows(i).Selected Then
                            ' The array grows by one per selected row; the first ReDim keeps
                            ' length 1 and overwrites the initial 0. With rows 2 and 5 selected
                            ' and descending order, the result is {row 5 ID, row 2 ID}.
                            ReDim Preserve lresult(lcounter)
                            lresult(lcounter) = lform.vsInvoice.Item(i, 1)
                            lcounter = lcounter + 1
                        End If
                    Next
                Else
                    For i = lform.vsInvoice.Rows.Count - 1 To 1 Step -1
                        If lform.vsInvoice.Rows(i).Selected Then
                            ReDim Preserve lresult(lcounter)
                            lresult(lcounter) = lform.vsInvoice.Item(i, 1)
                            lcounter = lcounter + 1
                        End If
                    Next
                End If
            End If
            lform.Close()
        Catch ex As Exception
            Dim lmysql As New clMySQL
            lmysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

        Return lresult

    End Function

    ''' <summary>
    ''' Returns the chosen ticket, or 0 on cancel; after a reported error the function also returns
    ''' 0.
    ''' </summary>
    Public Function SelectTicket() As Long

        Try

            Dim lform As New frmSearchtTicket
            If lform.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return lform.Result
            Else
                Return 0
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function

    ''' <summary>
    ''' Follows the same open, Init, close pattern as PayRegistration, and returns 0 unless the
    ''' dialog ends with OK.
    ''' </summary>
    Public Function SelectReservation(Optional ByVal lCustomer As Long = 0, Optional lObject As Long = 0, Optional lStatus As ResStatus = 253, Optional ByVal AllowSearch As Boolean = True) As Long

        Dim lresult As Long = 0

        Try

            Using lform As New frmSearchReservation
                Dim lconn As ADODB.Connection = mysql.open()

                Try
                    lform.Init(lconn, lCustomer, lObject, lStatus)
                Finally
                    mysql.Close(lconn)
                End Try
                ' With searching off, the customer and search buttons are hidden and the search
                ' panel is disabled, so the user can only pick from what Init loaded.
                If AllowSearch = False Then
                    lform.btcustomer.Visible = False
                    lform.btsearchReservation.Visible = False
                    lform.pnsearch.Enabled = False
                End If
                lform.ShowDialog()
                If lform.DialogResult = Windows.Forms.DialogResult.OK Then lresult = lform.result
            End Using

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

        Return lresult

    End Function

    ''' <summary>
    ''' Builds "year, number" from the first matching row; year 24 and number 15 give "24, 15".
    ''' Returns an empty string when no row matches or an error is reported.
    ''' </summary>
    Public Function getReservationDescription(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long) As String

        Dim lresult As String = ""
        Try
            Dim lrec As New ADODB.Recordset
            lrec.Open(" SELECT fldyear,fldresnr from tblreservation where fldreservationid = " & lReservationid & ";", dbconn)
            If Not lrec.EOF Then
                lresult = lrec.Fields(0).Value & ", " & lrec.Fields(1).Value
            End If
            lrec.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        Return lresult

    End Function

    ''' <summary>
    ''' Linear search through the global PayMethodes list by exact description. When no description
    ''' matches, the loop ends and the function returns 0, the default for Integer.
    ''' </summary>
    Public Function GetPayID(ByVal lmethod As String) As Integer

        For Each lmeth In PayMethodes
            If lmeth.GetDescription = lmethod Then
                Return CInt(lmeth.GetID)
            End If
        Next

    End Function

    ''' <summary>
    ''' Passes a starting value of 0 to UpgradeDB and returns whatever it returns. After a reported
    ''' error the function returns 0.
    ''' </summary>
    Public Function ConvertDB(ByVal dbconn As Connection) As Integer

        Dim lDB As Integer = 0
        Try
            Dim lupg As New clSetup

            lDB = lupg.UpgradeDB(dbconn, lDB)
            Return lDB
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try


    End Function
End Class
