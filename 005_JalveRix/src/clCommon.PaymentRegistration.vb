' Provides shared payment, invoice and selection helpers on clCommon. RegisterPayment checks the
' payer against the customers of the invoice and the reservation, inserts a payment row, may move
' the reservation status by comparing its totals with its payments, and then marks fully paid
' invoices. producttoinvoice appends rows to an invoice, and CalcPayRef builds a payment reference
' with check digits. The selection functions show modal forms and return the chosen id, item or
' list, or 0, Nothing or an empty list on cancel. Most database helpers use the caller's open
' ADODB connection, but producttoinvoice opens and closes its own.
Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms
Imports ADODB

Partial Public Class clCommon

    ''' <summary>
    ''' Returns True once the payment row is inserted. It returns False if the user declines a
    ''' customer mismatch prompt or an error occurs before the insert. lDate left at its default
    ''' stores the server time, and luser -1 stands for CurrentUser.
    ''' </summary>
    Public Function RegisterPayment(ByVal dbconn As ADODB.Connection, ByVal invoiceid As Long, ByVal sum As Double, ByVal info As String, ByVal CustomerID As Long, ByVal ReservationId As Long, Optional ByVal Method As Integer = 1, Optional ByVal lDate As Date = Nothing, Optional luser As Long = -1) As Boolean
        Dim tSQL As String
        Dim result As Boolean = False
        Dim lInvoiceCustomer As Long
        Dim lReservationCustomer As Long
        Dim lReservationId As Long
        Dim lOk As Boolean
        Dim rsTemp As ADODB.Recordset
        Dim Sum1 As Double
        Dim Sum2 As Double
        Dim ResStatus As ResStatus
        Dim InOutStatus As Integer

        Try

            If luser = -1 Then luser = CurrentUser

            lInvoiceCustomer = 0
            lReservationCustomer = 0
            lReservationId = 0
            ' A nonzero invoice supplies its customer for the mismatch check. If no reservation
            ' was passed, the invoice's reservation is used and then stored on the payment as
            ' well.
            If invoiceid Then
                rsTemp = New ADODB.Recordset
                rsTemp.Open("select fldcustomerid,fldreservationid from tblinvoice where fldinvoiceid = " & invoiceid & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rsTemp.EOF = False Then
                    lInvoiceCustomer = rsTemp.Fields("fldcustomerid").Value
                    If ReservationId = 0 Then ReservationId = rsTemp.Fields("fldreservationid").Value
                End If
                rsTemp.Close()
            End If

            If ReservationId Then
                rsTemp = New ADODB.Recordset
                rsTemp.Open("select fldcustomer from tblreservation where fldreservationid = " & ReservationId & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rsTemp.EOF = False Then
                    lReservationCustomer = rsTemp.Fields("fldcustomer").Value
                End If
                rsTemp.Close()
            End If

            lOk = True
            ' When the invoice or reservation row is missing, its customer stays 0, so any nonzero
            ' CustomerID triggers the prompt. The second prompt only appears if the first was
            ' accepted or skipped.
            If lInvoiceCustomer <> CustomerID And invoiceid <> 0 Then
                If MsgBox(IIf(_ML, _TL(2183), "De klant van de geregistreerde betaling komt niet overeen met de klant van de factuur?") & vbLf & IIf(_ML, _TL(2184), "De betaling toch uitvoeren?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.No Then lOk = False
            End If
            If lReservationCustomer <> CustomerID And ReservationId <> 0 And lOk Then
                If MsgBox(IIf(_ML, _TL(2185), "De klant van de geregistreerde betaling komt niet overeen met de klant van de de reservering?") & vbLf & IIf(_ML, _TL(2184), "De betaling toch uitvoeren?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.No Then lOk = False
            End If

            If lOk Then
                ' fldid is sent as 0 and fldexport starts at 0 for every new payment.
                tSQL = " insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values"
                tSQL &= "(0"
                tSQL &= "," & invoiceid
                ' Str always writes a period as decimal separator, whatever the culture, and Trim
                ' removes the leading space it adds to positive numbers.
                tSQL &= "," & Trim(Str(sum))
                ' Doubles backslashes and single quotes so the text stays inside the quoted string
                ' literal.
                tSQL &= ",'" & Replace(Replace(info, "\", "\\"), "'", "''") & "'"
                tSQL &= "," & Method
                ' A Date parameter left at Nothing holds the minimum date, so this branch lets the
                ' database supply the current time.
                If lDate = Nothing Then
                    tSQL &= ",now()"
                Else
                    If IsNothing(lDate) = False Then
                        tSQL &= ",'" & Format(lDate, "yyyy-MM-dd HH:mm:ss") & "'"
                    Else
                        tSQL &= ",'" & Format((Now.Date), "yyyy-MM-dd HH:mm:ss") & "'"
                    End If
                End If
                tSQL &= "," & luser
                tSQL &= "," & intTerminal
                tSQL &= "," & CustomerID
                tSQL &= "," & ReservationId
                tSQL &= ",0)"

                dbconn.Execute(tSQL)
                Mainform.SendPaymentDocument(dbconn, ReservationId, invoiceid)
                ' result is set before the status update, so an error in that update is logged but
                ' the function still returns True.
                result = True

                'Als er betaald wordt dan bijwerken van de status    
                If ReservationId <> 0 And ST1(249) Then
                    ' Sum1 is the reservation's total charges: invoice detail lines plus
                    ' reservation products. Sum2 counts every payment on the reservation,
                    ' including the row just inserted.
                    Sum1 = 0
                    ' The left join keeps invoices without detail lines. Their NULL products are
                    ' ignored by sum, and ifnull turns an empty result into 0.
                    tSQL = "select ifnull(sum(fldqty*fldnights*fldprice),0) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = " & ReservationId & ";"
                    rsTemp = New ADODB.Recordset
                    rsTemp.Open(tSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rsTemp.EOF = False Then
                        If IsDBNull(rsTemp.Fields(0).Value) = False Then
                            Sum1 = rsTemp.Fields(0).Value
                        End If
                    End If
                    rsTemp.Close()

                    tSQL = "select ifnull(sum(fldqty*fldnights*fldsum),0) from tblreservationproducts where fldreservationid = " & ReservationId & ";"
                    rsTemp = New ADODB.Recordset
                    rsTemp.Open(tSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rsTemp.EOF = False Then
                        If IsDBNull(rsTemp.Fields(0).Value) = False Then
                            Sum1 += rsTemp.Fields(0).Value
                        End If
                    End If
                    rsTemp.Close()
                    Sum2 = 0
                    tSQL = "select ifnull(sum(fldsum),0) from tblinvoicepayment where fldreservationid = " & ReservationId & ";"
                    rsTemp = New ADODB.Recordset
                    rsTemp.Open(tSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rsTemp.EOF = False Then
                        If IsDBNull(rsTemp.Fields(0).Value) = False Then
                            Sum2 = rsTemp.Fields(0).Value
                        End If
                    End If
                    rsTemp.Close()

                    ' These defaults are used when the reservation row is not found.
                    ResStatus = ResStatus.Prospect
                    InOutStatus = 0
                    tSQL = "select fldstatus,fldinout from tblreservation where fldreservationid = " & ReservationId & ";"
                    rsTemp = New ADODB.Recordset
                    rsTemp.Open(tSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rsTemp.EOF = False Then
                        ResStatus = rsTemp.Fields(0).Value
                        InOutStatus = rsTemp.Fields(1).Value
                    End If
                    rsTemp.Close()

                    ' Example: charges of 300 on invoices and 100 in products give Sum1 = 400.
                    ' Payments of 150 count as partly paid and hit this branch, 400 or more hit
                    ' the next one, and no payments at all change nothing.
                    If Sum1 > Sum2 And Sum2 > 0 Then
                        Select Case ResStatus
                            Case 0, 1, 4, 7, 8
                                ' Statuses 0, 1, 4, 7 and 8 move to Prospect. The empty cases
                                ' leave statuses 2, 3, 5 and 6 unchanged.
                                dbconn.Execute("update tblreservation set fldstatus = " & ResStatus.Prospect & ",fldchangedate = now() where fldreservationid = " & ReservationId & ";")
                            Case 2
                            Case 5
                            Case 3
                            Case 6
                        End Select
                    ElseIf Sum1 <= Sum2 Then
                        Select Case ResStatus
                            Case 0, 1, 2, 7, 8
                                ' InOutStatus 2 gives Afgewerkt, anything else gives Aangekomen.
                                If InOutStatus = 2 Then
                                    dbconn.Execute("update tblreservation set fldstatus = " & ResStatus.Afgewerkt & ",fldchangedate = now() where fldreservationid = " & ReservationId & ";")
                                Else
                                    dbconn.Execute("update tblreservation set fldstatus = " & ResStatus.Aangekomen & ",fldchangedate = now() where fldreservationid = " & ReservationId & ";")
                                End If
                            Case 4
                            Case 5
                            Case 3
                                ' Status 3 with InOutStatus 0 becomes Afgewerkt, otherwise
                                ' Prospect.
                                If InOutStatus = 0 Then
                                    dbconn.Execute("update tblreservation set fldstatus = " & ResStatus.Afgewerkt & ",fldchangedate = now() where fldreservationid = " & ReservationId & ";")
                                Else
                                    dbconn.Execute("update tblreservation set fldstatus = " & ResStatus.Prospect & ",fldchangedate = now() where fldreservationid = " & ReservationId & ";")
                                End If
                            Case 6
                        End Select
                    End If

                End If

            End If

        Catch ex As Exception

            ' Logs the call's arguments so the failing payment can be identified. Execution still
            ' reaches Finally.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "Invoiceid=" & invoiceid & " SUM = " & sum & " INFO = " & info & " Customerid = " & CustomerID & " Reservationid = " & ReservationId & " Method = " & Method, 0, False, False)

        Finally
            'Als er bijbetaald is staat fldpayed op 1
            dbconn.Execute("update tblinvoice set fldpayed = 1 where fldpayed = 0 and ((select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) - (select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) <= 0) ;")

        End Try
        Return result

    End Function

    ''' <summary>
    ''' Returns the current calendar year unless setting ST1(158) is on, in which case ST2(159) is
    ''' used. If reading the setting fails, the error is logged and the calendar year is kept.
    ''' </summary>
    Public Function GetInvoiceYear() As Integer
        Dim year As Integer = Now.Year

        Try

            If ST1(158) Then
                year = ST2(159)
            End If

        Catch ex As Exception
            Dim mysql As New clMySQL
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

        Return year
    End Function

    ''' <summary>
    ''' Opens its own connection, which is closed in Finally even on error, and writes the product
    ''' description in the invoice customer's language.
    ''' </summary>
    Public Sub producttoinvoice(ByVal linvoiceid As Long, ByVal lproductid As Long, ByVal lqty As Double, ByVal lnights As Long, ByVal lprice As Double)
        Dim dbconn As ADODB.Connection
        Dim lcustomerid As Long
        Dim lsequence As Long
        Dim rs As ADODB.Recordset
        Dim tSQL As String
        Dim lDescripbtionNew As String

        dbconn = mysql.open("", "", "", "", True)
        Try

            lcustomerid = GetCustomerFromInvoice(dbconn, linvoiceid)
            lDescripbtionNew = Me.GetProductDescription(dbconn, lproductid, CustomerLanguage(dbconn, lcustomerid))

            ' The new rows go after the highest existing sequence. For example, a maximum of 4
            ' gives sequences 5 and 6, and an invoice without details makes max NULL, so numbering
            ' starts at 1.
            lsequence = 0
            tSQL = "select max(fldsequence) as fldmax from tblinvoicedetail where fldinvoiceid = " & linvoiceid & ";"
            rs = New ADODB.Recordset
            rs.Open(tSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF = False AndAlso IsDBNull(rs.Fields("fldmax").Value) = False Then
                lsequence = rs.Fields("fldmax").Value + 1
            Else
                lsequence = 1
            End If
            rs.Close()

            ' Inserts two rows in one statement. The first is a comment row with a blank
            ' description and zero price, quantity and nights. The second, one sequence higher, is
            ' the product row, whose article number and account are copied from tblproducts by
            ' subqueries.
            tSQL = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldqty,fldnights,fldproductid)values("
            tSQL &= linvoiceid & "," & lsequence & ",1,'',700000,' ',0,0,0,0),"
            tSQL &= "(" & linvoiceid & "," & lsequence + 1 & ",0"
            tSQL &= ",(select fldarticlenr from tblproducts where fldproductid = " & lproductid & ")"
            tSQL &= ",(select fldaccount from tblproducts where fldproductid = " & lproductid & ")"
            tSQL &= ",'" & Replace(Replace(lDescripbtionNew, "\", "\\"), "'", "''") & "'"
            tSQL &= "," & Trim(Str(lprice))
            tSQL &= "," & Trim(Str(lqty))
            tSQL &= "," & Trim(Str(lnights))
            tSQL &= "," & lproductid & ");"
            dbconn.Execute(tSQL)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try


    End Sub

    ''' <summary>
    ''' Type 0 joins the year with a six-digit number, type 1 joins 9, the year and a five-digit
    ''' number, and type 2 joins 8 with a nine-digit number. Right keeps only the last digits, so
    ''' 1234567 padded to six becomes 234567. With a four-digit year, each type gives ten digits.
    ''' </summary>
    Public Function CalcPayRef(ByVal lYear As Integer, ByVal lNumber As Long, Optional ByVal lType As Byte = 0) As String
        Dim result As String
        Dim templong As String
        Dim checkdigit As String

        result = ""
        templong = ""
        Select Case lType
            Case 0
                'Producten
                result = CStr(lYear) & Right("000000" & CStr(lNumber), 6)
            Case 1
                'Aanbetaling
                result = "9" & CStr(lYear) & Right("00000" & CStr(lNumber), 5)
            Case 2
                'Reservering
                result = "8" & Right("000000000" & CStr(lNumber), 9)
        End Select

        templong = result
        ' Subtracting 970000000, which is 97 times 10000000, shrinks the value below 2140000000
        ' without changing its remainder modulo 97.
        Do While Val(templong) >= 2140000000
            templong = CDbl(templong) - 970000000
        Loop

        ' Example: type 2 with number 12345 gives 8000012345. This reduces to 1210012345, whose
        ' remainder modulo 97 is 7, so the check digits are 07.
        checkdigit = CStr(CDbl(templong) Mod 97)
        If Len(checkdigit) = 1 Then checkdigit = "0" & checkdigit
        ' A remainder of 0 is written as 97, so the check digits always fall between 01 and 97.
        If checkdigit = "00" Then checkdigit = "97"

        result = result & checkdigit

        ' Splits the twelve digits 3/4/5 between +++ markers. The example above becomes
        ' +++800/0012/34507+++.
        CalcPayRef = "+++" & Left(result, 3) & "/" & Mid(result, 4, 4) & "/" & Right(result, 5) & "+++"

    End Function

    ''' <summary>
    ''' Rounds to two decimals and always shows two, using the current culture's decimal separator.
    ''' For example, 3.456 with suffix " EUR" gives 3.46 EUR. Math.Round's default rounds exact
    ''' midpoints to the even digit.
    ''' </summary>
    Public Function GetCurformat(ByVal lvalue As Double, Optional ByVal prefix As String = "", Optional ByVal suffix As String = "") As String
        Dim result
        Dim rvalue As Double
        rvalue = Round(lvalue, 2)
        result = prefix & Format(rvalue, "0.00") & suffix

        GetCurformat = result
    End Function

    ''' <summary>
    ''' lList is late bound, so any control with an items collection works. The optional "all" entry
    ''' has id 0 and comes first, followed by each entry of Sections in order.
    ''' </summary>
    Public Sub LoadSections(ByVal lList As Object, Optional ByVal lAll As Boolean = False)
        Dim lSection As clsLibrary.lstItem

        lList.items.clear()
        If lAll Then lList.items.add(New clsLibrary.lstItem(0, IIf(_ML, _TL(3045), "Alle secties"), "", 0))
        For Each lSection In Sections
            lList.items.add(lSection)
        Next
    End Sub

    ''' <summary>
    ''' Returns the id of the highlighted user, or 0 when the dialog is cancelled or nothing is
    ''' selected.
    ''' </summary>
    Public Function SelectUser() As Integer
        Dim result As Integer
        Dim lUsers As clsLibrary.lstItem
        Dim fSelectUser As New frmSelectUser

        result = 0
        If fSelectUser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lUsers = fSelectUser.lstUser.SelectedItem
            If IsNothing(lUsers) = False Then
                result = lUsers.getId

            End If
        End If

        fSelectUser.Close()
        fSelectUser = Nothing

        Return result
    End Function


    ''' <summary>
    ''' Row selection mode lets only a single product be picked. On cancel, Description is cleared
    ''' and 0 is returned. blnLoading is True only while LoadProducts fills the grid.
    ''' </summary>
    Public Function SelectProduct(ByVal dbconn As ADODB.Connection, ByRef Description As String, Optional ByVal lType As enTypeProduct = enTypeProduct.ALL, Optional ByVal Salesonly As Boolean = False) As Long
        Dim fProduct As New frmSelectProduct()

        fProduct.blnLoading = True
        fProduct.vsProduct.SelectionMode = SelectionModeEnum.Row
        fProduct.LoadProducts(dbconn, lType, "", Salesonly)
        fProduct.blnLoading = False

        If fProduct.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Description = fProduct.ResultDescription
            Return fProduct.result
        Else
            Description = ""
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when the dialog is not confirmed with OK.
    ''' </summary>
    Public Function SelectTariff() As clsLibrary.lstItem
        Dim lResult As clsLibrary.lstItem = Nothing

        Dim fTariff As New frmSelectTariff()

        If fTariff.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lResult = CType(fTariff.lstTariff.SelectedItem, clsLibrary.lstItem)
        End If

        Return lResult
    End Function

    'Select one or more products
    Public Function SelectProducts(Optional ByVal lType As enTypeProduct = enTypeProduct.ALL) As List(Of Long)
        Dim lResult As List(Of Long)
        Dim i As Integer


        Dim fProduct As New frmSelectProduct()
        fProduct.MemTypes = lType

        lResult = New List(Of Long)

        ' ListBox mode allows several rows to be selected. The loop starts at row 1, skipping row
        ' 0, and collects column 1 of each selected row.
        fProduct.vsProduct.SelectionMode = SelectionModeEnum.ListBox
        fProduct.ShowDialog()
        If fProduct.DialogResult = Windows.Forms.DialogResult.OK Then
            For i = 1 To fProduct.vsProduct.Rows.Count - 1
                If fProduct.vsProduct.Rows(i).Selected Then
                    lResult.Add(fProduct.vsProduct.GetData(i, 1))
                End If
            Next

        End If

        Return lResult

    End Function

    'Get the index for a given value (description) from a combobox
    Public Function GetIndexFromCombo(ByVal cb As ComboBox, ByVal value As String) As Integer
        Dim result As Integer
        Dim i As Integer

        ' Returns the first item equal to value, or -1 when none matches or the combo box is
        ' empty.
        result = -1
        For i = 0 To cb.Items.Count - 1
            If value = cb.Items(i) Then
                result = i
                Exit For
            End If
        Next

        Return result
    End Function

End Class
