' Lets the user pick two customers, and optionally one reservation for each, then passes both
' pairs to editor.MergeEditor over a single database connection. The selection state lives in four
' Long fields, where 0 means nothing chosen. Picking a customer resets that side's reservation,
' and it enables that side's reservation button only when an ID above zero comes back. OK does
' nothing until both customers are set, though reservations may stay 0. The toolbar is merged into
' the main window on resize and unmerged on closing.
Imports JalveRix
Imports JalveRix.clGlobal
Imports ValdeNia

Public Class frmContracts
    Private mysql As New clMySQL

    ''' <summary>
    ''' The selected IDs for each side. Every handler treats a value above zero as a selection and 0
    ''' as none.
    ''' </summary>
    Private Customer1 As Long = 0
    Private Customer2 As Long = 0
    Private Reservation1 As Long = 0
    Private Reservation2 As Long = 0
    ''' <summary>
    ''' A helper kept for the form's lifetime and used for toolbar merging on resize. The click
    ''' handlers create their own clCommon instead.
    ''' </summary>
    Private cm As New clCommon


    Private Sub btSelectCustomer1_Click(sender As Object, e As EventArgs) Handles btSelectCustomer1.Click
        Try
            Dim clc As New clCommon

            ' A result of 0 or less means no customer was picked. The reservation is cleared
            ' first, so it can never belong to a previously chosen customer.
            Customer1 = clc.GetCustomerID(enCustomerType.Common, "")
            Reservation1 = 0
            txtReservation1.Clear()
            If Customer1 > 0 Then
                ' A connection is opened only for the name lookup and closed right after. No
                ' connection is held between clicks.
                Dim connect As ADODB.Connection = mysql.open("", "", "", "", True)

                txtcustomer1.Text = clc.GetCustomerName(connect, Customer1)

                mysql.Close(connect)
                btSelectReservation1.Enabled = True
            Else
                txtcustomer1.Clear()
                ' Without a customer there is nothing to filter reservations by, so the button
                ' stays disabled.
                btSelectReservation1.Enabled = False
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectReservation1_Click(sender As Object, e As EventArgs) Handles btSelectReservation1.Click
        Try
            Dim clc As New clCommon

            ' Reservations are listed for Customer1, which is above zero whenever this button is
            ' enabled.
            Reservation1 = clc.SelectReservation(Customer1, 0)
            If Reservation1 > 0 Then
                Dim connect As ADODB.Connection = mysql.open("", "", "", "", True)
                txtReservation1.Text = clc.getReservationDescription(connect, Reservation1, False)
                mysql.Close(connect)

            Else
                ' Reservation1 already holds the returned value of 0 or less, so the text is
                ' cleared to match it.
                txtReservation1.Clear()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectCustomer2_Click(sender As Object, e As EventArgs) Handles btSelectCustomer2.Click
        Try
            Dim clc As New clCommon

            ' This handler mirrors the first-customer handler for the second side, so keep both in
            ' step when changing either.
            Customer2 = clc.GetCustomerID(enCustomerType.Common, "")
            Reservation2 = 0
            txtReservation2.Clear()
            If Customer2 > 0 Then
                Dim connect As ADODB.Connection = mysql.open("", "", "", "", True)

                txtCustomer2.Text = clc.GetCustomerName(connect, Customer2)

                mysql.Close(connect)
                btSelectReservation2.Enabled = True

            Else
                txtCustomer2.Clear()
                btSelectReservation2.Enabled = False
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectReservation2_Click(sender As Object, e As EventArgs) Handles btSelectReservation2.Click

        Try
            Dim clc As New clCommon

            ' This handler mirrors the first-reservation handler, filtered by Customer2.
            Reservation2 = clc.SelectReservation(Customer2, 0)
            If Reservation2 > 0 Then
                Dim connect As ADODB.Connection = mysql.open("", "", "", "", True)
                txtReservation2.Text = clc.getReservationDescription(connect, Reservation2, False)

                mysql.Close(connect)
            Else
                txtReservation2.Clear()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try

    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Try

            ' Reservations are optional. For example, Customer1=5, Customer2=9 and Reservation1=0
            ' still merges, passing 0 as the first reservation. If either customer is 0, the click
            ' does nothing and the form stays open.
            If Customer1 > 0 And Customer2 > 0 Then
                Dim connect As ADODB.Connection
                Dim frm As New editor

                connect = mysql.open("", "", "", "", True)
                ' The fourth argument is always 0 from this form.
                frm.MergeEditor(connect, Customer1, Reservation1, 0, Customer2, Reservation2)
                mysql.Close(connect)
                ' The form closes only after MergeEditor returns and the connection is closed. An
                ' exception skips both steps and reaches the error handler.
                Me.Close()

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try

    End Sub

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click

        ' Returns the form to its freshly opened state, so reservation buttons stay disabled until
        ' a customer is chosen again.
        Customer1 = 0
        Customer2 = 0
        Reservation1 = 0
        Reservation2 = 0
        txtcustomer1.Clear()
        txtCustomer2.Clear()
        txtReservation1.Clear()
        txtReservation2.Clear()
        btSelectReservation1.Enabled = False
        btSelectReservation2.Enabled = False

    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim clpp As New clPrintPreview

        ' False prints directly, while the preview handler below passes True.
        clpp.PrintForm(Me, False)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim clpp As New clPrintPreview

        clpp.PrintForm(Me, True)
    End Sub

    Private Sub frmContracts_ClientSizeChanged(sender As Object, e As EventArgs) Handles MyBase.ClientSizeChanged
        ' The merge is redone on every client-size change, using the current WindowState.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmContracts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Removes this form's items from the main form's toolstrip, so they do not remain there
        ' after closing.
        Windows.Forms.ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmContracts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Translate()
        ' When VIRTUAL is set, only preview is hidden and printing stays available.
        If VIRTUAL Then
            btPreview.Visible = False
        End If

    End Sub

    Private Sub Translate()
        Try


            ' Captions are replaced only when _ML is set, and otherwise the designer texts remain.
            ' Each number is an index passed to _TL.
            If _ML Then
                Me.Text = _TL(674)
                btDelete.ToolTipText = _TL(675)
                btPrint.ToolTipText = _TL(676)
                btPreview.ToolTipText = _TL(677)
                GroupBox1.Text = _TL(678)
                Label1.Text = _TL(679)
                Label2.Text = _TL(680)
                GroupBox2.Text = _TL(681)
                Label4.Text = _TL(682)
                Label3.Text = _TL(683)
                btok.Text = _TL(684)
                btcancel.Text = _TL(685)

            End If

        Catch ex As Exception
            ' The third argument is False here, while every click handler passes True.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)

        End Try


    End Sub

End Class
