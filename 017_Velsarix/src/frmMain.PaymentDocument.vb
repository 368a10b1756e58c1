' Decides which payment letter, if any, to email for one reservation, and sends it through the
' editor's Maildocument. One query returns the customer, the payment and payment-complete letter
' ids that the reservation's tariff sets for the customer's language, the letter names, the email
' address, the start date, and the paid, reserved and invoiced totals. When the balance is zero or
' less and a completion letter is set, that letter is sent instead of the ordinary payment letter.
' The recordset is closed even if mailing throws.
Imports WindowsApplication1.clsExchangeData
Imports JalveRix.clsExportfunctions
Imports System.Windows.Forms
Imports JalveRix.clsCashRegisterTransactionData
Imports JalveRix.clsCashRegisterData
Imports JalveRix.clsEditorFunctions
Imports ZallaLio.ExtraCustomerDeposit
Imports ZallaLio.clsReadBarcode
Imports JalveRix.clsGiftCard
Imports Velsarix_Eid.frmGetEid
Imports System.Runtime.InteropServices
Imports WindowsApplication1.Services
Imports ZallaLio.clsCutomerExchangesheet
Imports WindowsApplication1.clsEnums
Imports WindowsApplication1.frmUtilities
Imports System.Linq
Imports ADODB
Imports System.ComponentModel
Imports ZenneRo.frmBar
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' reservationid is concatenated into the SQL text, and invoiceid is only passed on to
    ''' Maildocument.
    ''' </summary>
    Sub SendPaymentDocument(ByVal dbconn As Connection, ByVal reservationid As Long, Optional ByVal invoiceid As Long = 0)
        Dim tempSQL As Object
        ' The ifnull defaults make a missing letter id read as 0, meaning no letter, and missing
        ' sums read as 0. The left join still returns a row when the customer is missing, with a
        ' null email.
        tempSQL = "select fldcustomer " &
                    ",ifnull((select flddocpayement                      " &
                         "from tbltarifflanguage                      " &
                         "where fldtariffid = tblreservation.fldtariffid                         " &
                            "and fldlanguage = tblcustomerids.fldlanguage),0) as flddoc, " &
                    " ifnull((select flddocpayementcomplete from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0) as flddoccomplete, " &
                    "ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname, ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoccomplete),'?') as flddocumentcompletename, " &
                    "tblcustomerids.fldemail1, " &
                    " tblreservation.fldbegindate, " &
                    " ifnull((select sum(fldsum) " &
                         "from tblinvoicepayment " &
                         "where fldreservationid = " & reservationid &
                         "),0) as payed, " &
                    " ifnull((select sum(fldqty*fldnights*fldsum) " &
                         "from tblreservationproducts " &
                         "where fldreservationid = " & reservationid &
                         "),0) as totalres, " &
                    "ifnull((select sum(fldqty*fldnights*fldprice) " &
                        "from tblinvoicedetail " &
                        "where fldinvoiceid in (select fldinvoiceid " &
                        "from tblinvoice " &
                        "where fldreservationid = " & reservationid &
                        ")),0)as totalinv " &
                    "from tblreservation left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid " &
                    "where fldreservationid = " & reservationid & ";"

        Dim tempcommanPayement As New Recordset
        ' Only the first row is read, so a forward-only, read-only cursor is enough.
        tempcommanPayement.Open(tempSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Try
        If tempcommanPayement.EOF = False Then
            Dim startdate As Date = tempcommanPayement.Fields("fldbegindate").Value
            ' Reserved products count qty*nights*sum and invoice lines count qty*nights*price. For
            ' example, 300 reserved plus 200 invoiced minus 500 paid gives 0, which takes the
            ' completion-letter path.
            Dim saldo As Decimal = (tempcommanPayement.Fields("totalres").Value + tempcommanPayement.Fields("totalinv").Value) - tempcommanPayement.Fields("payed").Value()
            ' Stays True unless the completion letter was mailed, so the customer never gets both
            ' letters.
            Dim crated As Boolean = True

            If saldo <= 0 Then
                ' Only stays starting strictly after today qualify. Convert.ToString turns a
                ' DBNull email into an empty string, which skips mailing.
                If tempcommanPayement.Fields("flddoccomplete").Value > 0 And startdate > Now.Date And Convert.ToString(tempcommanPayement.Fields("fldemail1").Value) <> "" Then
                    Dim eddy As New ValdeNia.editor
                    ' The output folder is GlobalDir\mail\output.
                    eddy.Maildocument(dbconn, tempcommanPayement.Fields("flddoccomplete").Value, IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "mail", "output"), tempcommanPayement.Fields("fldcustomer").Value, reservationid, invoiceid, "", tempcommanPayement.Fields("flddocumentcompletename").Value, tempcommanPayement.Fields("fldemail1").Value, True, "", Nothing, True, "")
                    crated = False
                End If
            End If

            ' Also reached with a zero balance when no completion letter is set or it was not
            ' sent, so the ordinary letter goes out then.
            If tempcommanPayement.Fields("flddoc").Value > 0 And startdate > Now.Date And Convert.ToString(tempcommanPayement.Fields("fldemail1").Value) <> "" And crated = True Then
                Dim eddy As New ValdeNia.editor
                eddy.Maildocument(dbconn, tempcommanPayement.Fields("flddoc").Value, IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "mail", "output"), tempcommanPayement.Fields("fldcustomer").Value, reservationid, invoiceid, "", tempcommanPayement.Fields("flddocumentname").Value, tempcommanPayement.Fields("fldemail1").Value, True, "", Nothing, True, "")
            End If

        End If
        Finally
            ' Runs even when Maildocument throws, so the recordset is not left open.
            tempcommanPayement.Close()
        End Try

    End Sub

End Class
