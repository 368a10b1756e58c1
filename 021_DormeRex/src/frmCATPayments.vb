' Form for topping up or debiting a card balance through clGlobal.CATCONNECTION. On load it fills
' the pay-method list from tblpaymethods. Readcard either shows the balance (card 0) or looks up a
' current reservation for a card number and, if one is found, adds a "Via reservering" choice.
' btValidate_Click posts the amount with the chosen method and tmpreservation, then calls Readcard
' again to refresh the balance. tmpreservation is the state shared between a card read and the
' next posting.
Imports JalveRix
Imports JalveRix.clsLibrary
Public Class frmCATPayments
    Private mysql As New clMySQL
    ''' <summary>
    ''' Reservation id found by the last non-zero Readcard; it is 0 when no reservation matched or
    ''' the lookup failed, and it is passed to every updateamount call.
    ''' </summary>
    Private tmpreservation As Long = 0
    ''' <summary>
    ''' Set by the caller before pressing OK; Readcard uses it to decide whether to check the main
    ''' form for an open reservation.
    ''' </summary>
    Public checkopen As Boolean = False
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' With card 0, Readcard only refreshes the balance in TextBox1; the reservation branch
            ' does not run.
            Readcard(0, checkopen)
            Dim reservation As Long = 0
            Dim Method As Long = 0
        Catch ex As Exception
            TextBox1.Clear()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Melding")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Card 0 shows the balance only; any other number also resets the reservation choice and
    ''' searches for a matching reservation.
    ''' </summary>
    Private Sub Readcard(Optional ByVal _card As Long = 0, Optional ByVal cOpenRes As Boolean = False)
        Dim card As Long
        card = _card
        If card = 0 Then
            TextBox1.Text = clGlobal.CATCONNECTION.getCardAmount(card)
        End If
        If card <> 0 Then
            ' Removes an earlier item with ID 99999 so that repeated reads leave at most one
            ' reservation choice at the end of the list.
            If cbPaymethod.Items.Count > 0 Then
                Dim lastid As lstItem = cbPaymethod.Items.Item(cbPaymethod.Items.Count - 1)
                If lastid.GetID = 99999 Then
                    cbPaymethod.Items.RemoveAt(cbPaymethod.Items.Count - 1)
                End If
            End If
            TextBox3.Text = card
            btValidate.Enabled = True
            Dim db As ADODB.Connection
            db = mysql.open
            Try
                ' Matches the key to a reservation that has begun and whose end date is no earlier
                ' than yesterday; only the first row is used.
                Dim sql As String = "select tblreservation.fldreservationid from tblkeys left join tblreservation on tblkeys.fldcustomerid = tblreservation.fldcustomer where fldkey = '" & card & "' and tblreservation.fldbegindate <= now() and tblreservation.fldenddate >= DATE_ADD(CURRENT_DATE() , INTERVAL -1 day);"
                Dim rst As New ADODB.Recordset
                rst.Open(sql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rst.EOF = False Then
                    Dim isonscreen As Boolean = False
                    tmpreservation = rst.Fields.Item("fldreservationid").Value
                    ' When the reservation is open on the main form, a warning is shown, posting
                    ' is disabled and no reservation choice is added.
                    If cOpenRes = True Then
                        isonscreen = clGlobal.Mainform.isReservationOnScreen(tmpreservation)
                        If isonscreen = True Then
                            MsgBox("reservaring is geopend. De oplading kan niet op de reservering geplaats worden." & vbCrLf & "Sluit de reservering en laad de kaart opnieuw!", MsgBoxStyle.Exclamation, "Waarschuwing")
                            btValidate.Enabled = False
                        End If
                    End If
                    If cOpenRes = False Or (cOpenRes = True And isonscreen = False) Then
                        cbPaymethod.Items.Add(New lstItem(99999, "Via reservering"))
                    End If
                Else
                    tmpreservation = 0

                End If
                rst.Close()
            Catch ex As Exception
                tmpreservation = 0
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Melding")
            End Try
            mysql.Close(db)
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btValidate.Click
        Try
            ' Example: -25 passes this check and is then posted as 25 with "-". Zero also takes
            ' the "-" branch.
            If IsNumeric(TextBox2.Text) = True Then
                btCancel.Enabled = False
                btValidate.Enabled = False

                Dim amount As Double = TextBox2.Text
                ' With no method selected, method is Nothing and GetID throws; the Catch below
                ' enables the buttons again.
                Dim method As lstItem = cbPaymethod.SelectedItem
                If amount > 0 Then
                    clGlobal.CATCONNECTION.updateamount(amount, "+", False, method.GetID, tmpreservation)
                Else
                    amount = amount * -1
                    clGlobal.CATCONNECTION.updateamount(amount, "-", False, method.GetID, tmpreservation)
                End If
                TextBox2.Clear()
                ' Calling it without a card only refreshes TextBox1 and leaves tmpreservation
                ' unchanged.
                Readcard()
                btCancel.Enabled = True
                btValidate.Enabled = True
            Else
                MsgBox("Bedrag moet numeriek zijn!", MsgBoxStyle.Critical, "Melding")
            End If
        Catch ex As Exception
            btCancel.Enabled = True
            btValidate.Enabled = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Melding")
        End Try
    End Sub

    Private Sub frmCATPayments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As ADODB.Connection
        db = mysql.open
        Try
            ' Loads non-deleted methods in fldsort order but leaves out the pay id returned by
            ' clGlobal.ST2(288).
            Dim sql As String = "select fldpayid,fldmethod from tblpaymethods where flddeleted = 0 and fldpayid <> " & CLng(clGlobal.ST2(288)) & " order by fldsort;"
            Dim rst As New ADODB.Recordset
            rst.Open(sql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do Until rst.EOF
                cbPaymethod.Items.Add(New lstItem(rst.Fields.Item("fldpayid").Value, rst.Fields.Item("fldmethod").Value))
                rst.MoveNext()
            Loop
            rst.Close()
            If cbPaymethod.Items.Count > 0 Then
                cbPaymethod.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Melding")
        End Try
        db.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim kaart As Long
        ' Input that is not a whole number is ignored. cOpenRes defaults to False here, so the
        ' open-reservation check is skipped.
        If Long.TryParse(InputBox("kaart"), kaart) Then
            Readcard(kaart)
        End If
    End Sub
End Class
