' Dialog for a virtual logon that collects account, user and password and hands them to the main
' form's do_v_logon, or cancels through cancel_v_logon. On load it prefills the account and user
' from frmMain and moves focus past any field that already has a value. Before logging on it
' stores the account, and stores the user only when the checkbox is ticked. A timer counts down
' and, when it reaches zero, calls ignore_v_logon and stops.
Imports JalveRix

Public Class frmVirtualLogon

    ''' <summary> countdown : 60 secs </summary>
    Private countdown As Integer = 60
    '=================================================
    Private Sub tmrshutdown_Tick(sender As Object, e As System.EventArgs) Handles tmrshutdown.Tick
        countdown -= 1
        ' Disabling the timer at zero makes ignore_v_logon run once; the form stays open.
        If countdown <= 0 Then
            clGlobal.Mainform.ignore_v_logon()
            Me.tmrshutdown.Enabled = False
        End If
        ' wait 60 secs and ignore
    End Sub
    Private Sub btShutdown_Click(sender As Object, e As System.EventArgs) Handles btShutdown.Click
        clGlobal.Mainform.cancel_v_logon()
        Me.Close()
    End Sub
    Private Sub btLogon_Click(sender As System.Object, e As System.EventArgs) Handles btLogon.Click
        frmMain.ChangeCurrentAccount(txtAccount.Text)
        If chkUserToCookie.Checked Then
            frmMain.UserToCookie(txtUser.Text)
        Else
            ' Passing an empty string when unchecked replaces any previously stored user.
            frmMain.UserToCookie("")
        End If

        clGlobal.Mainform.do_v_logon(txtAccount.Text, txtUser.Text, txtPassword.Text)
        Me.Close()
    End Sub
    '=================================================
    Private Sub frmVirtualLogon_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' onthoud voorbije account
        txtAccount.Text = frmMain.CurrentAccount
        If txtAccount.Text.Length > 0 Then txtUser.Focus()
        txtUser.Text = frmMain.BrowserUser
        If txtUser.Text.Length > 0 Then
            chkUserToCookie.Checked = True
            ' This overrides the earlier focus on the user box, so a prefilled user lands focus on
            ' the password.
            txtPassword.Focus()
        End If
    End Sub
    '=================================================
    Private Sub _GotFocus(sender As Object, e As System.EventArgs) _
                Handles txtAccount.GotFocus, txtUser.GotFocus, txtPassword.GotFocus
        ' sender is declared Object, so BackColor is resolved late-bound at run time.
        sender.BackColor = Color.LightYellow
    End Sub

    Private Sub _LostFocus(sender As Object, e As System.EventArgs) _
        Handles txtAccount.LostFocus, txtUser.LostFocus, txtPassword.LostFocus
        sender.BackColor = Color.White
    End Sub
End Class
