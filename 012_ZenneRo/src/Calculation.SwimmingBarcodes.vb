' Adds the products chosen in a swimming-code activation dialog to the current reservation and
' prints a barcode for each listed code. The reservation is saved before the dialog opens and
' again after the additions, and all rows share one database connection that is closed in Finally.
Imports JalveRix.clGlobal
Imports ValdeNia

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    Private Sub btCATAddBarcode_Click(sender As System.Object, e As System.EventArgs) Handles btCATAddBarcode.Click
        ' Nothing happens for a zero or negative ReservationID.
        If ReservationID > 0 Then
            RaiseEvent SaveReservation(0, System.EventArgs.Empty)

            Dim frmactivate As New DormeRex.frmCATactivateswimmingcodes
            frmactivate.cReservationid = ReservationID
            If frmactivate.ShowDialog = DialogResult.OK Then
                Dim dbconnection As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    ' Rows are read from index 1, so row 0 is skipped. A grid holding only that
                    ' row adds nothing.
                    For i = 1 To frmactivate.vsproducts.Rows.Count - 1
                        Dim productqty As Long = 1
                        Dim price As Double
                        Dim itemqty As Double

                        ' CInt rounds to a whole number with banker's rounding, so 2.5 becomes 2.
                        ' That rounded value is passed as the item quantity, while productqty
                        ' stays 1.
                        itemqty = CInt(frmactivate.vsproducts.Item(i, "fldqty"))
                        price = Convert.ToDouble(CDec(frmactivate.vsproducts.Item(i, "fldprice")))
                        Addproduct(dbconnection, frmactivate.vsproducts.Item(i, "fldproductid"), calcType.enManual, productqty, itemqty, price, "", 0)
                    Next

                    Dim printpreview As New JalveRix.clPrintPreview
                    If frmactivate.lstBarcodes.Count > 0 Then
                        For Each barcodeitem As JalveRix.clsLibrary.lstItem In frmactivate.lstBarcodes
                            ' A code with empty info is printed with the fixed fallback number
                            ' instead.
                            printpreview.PrintCatSwimmingPoolBarcode(CStr(IIf(barcodeitem.GetInfo <> "", barcodeitem.GetInfo, "123456789")), barcodeitem.GetDescription)
                        Next
                    End If
                Catch ex As Exception
                    ' Any exception stops the remaining rows and the printing. The connection is
                    ' still closed and the second save still runs.
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
                Finally
                    mysql.Close(dbconnection)
                End Try

                RaiseEvent SaveReservation(0, System.EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub vs_Click(sender As System.Object, e As System.EventArgs) Handles vs.Click

    End Sub
End Class
