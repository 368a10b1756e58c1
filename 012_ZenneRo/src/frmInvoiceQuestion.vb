' Asks which action to take on an invoice. Each button stores the choice in the public result
' field and sets DialogResult to end ShowDialog, so the caller reads result after the call. On
' load, captions are replaced with translated texts when multilingual mode is on.
Imports JalveRix

Public Class frmInvoiceQuestion
    Public cInvoiceId As Long
    ''' <summary>
    ''' Starts as cancel, so closing a fresh instance with the window's close box reports cancel.
    ''' </summary>
    Public result As clGlobal.InvoiceResult = clGlobal.InvoiceResult.cancel
    Private Sub btShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShow.Click
        result = clGlobal.InvoiceResult.Show
        ' Setting DialogResult ends ShowDialog without disposing the form (Hide alone leaves Mono's main
        ' window disabled), so the caller can still read result.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Sets cancel explicitly, since a reused instance may still hold an earlier choice.
    ''' </summary>
    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        result = clGlobal.InvoiceResult.cancel
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        result = clGlobal.InvoiceResult.Print
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPay.Click
        result = clGlobal.InvoiceResult.Pay
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Button1 is the combined pay-and-print choice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        result = clGlobal.InvoiceResult.PayPrint
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmInvoiceQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Translate()
    End Sub
    ''' <summary>
    ''' Runs only when clGlobal._ML is true; btcancel and btRollback keep their designer captions.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1066)
                Me.btShow.Text = clGlobal._TL(1067)
                Me.btPrint.Text = clGlobal._TL(1068)
                Me.btPay.Text = clGlobal._TL(1069)
                Me.Button1.Text = clGlobal._TL(1070)
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so the dialog still opens with any captions already
            ' set.
            Dim SQL As New clMySQL
            SQL.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try

    End Sub

    Private Sub btRollback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRollback.Click
        ' Every button closes with DialogResult.Cancel, so only result tells the choices apart.
        result = clGlobal.InvoiceResult.RollBack
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
