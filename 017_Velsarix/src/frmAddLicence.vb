' A dialog for entering a 36-character licence key and checking it with clLicence.ValidateLicence.
' A valid key is stored both in the in-memory settings array ST3 at index 108 and in tblsettings3
' row 108 for terminal 0. On load, the box is filled from ST3(108). Any close runs FormClosing,
' which writes into row 109 the date six days before today.
Imports JalveRix

Public Class frmAddLicence

    Dim mysql As New clMySQL
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Keys of any other length are rejected without calling the validator.
        If TextBox1.Text.Length = 36 Then
            Dim LC As New EvleVan.clLicence
            If LC.ValidateLicence(TextBox1.Text) = True Then
                ' The global value changes before the database write, so it stays updated even if
                ' the write throws.
                clGlobal.ST3(108) = TextBox1.Text
                Dim myconn As ADODB.Connection = mysql.open("", "", "", "", True)
                ' Backslashes are doubled before quotes are escaped, so the escape backslashes
                ' added for quotes are not doubled again.
                myconn.Execute("update tblsettings3 set fldvalue = '" & clGlobal.ST3(108).Replace("\", "\\").Replace("'", "\'") & "' where fldterminal = 0 and fldid = " & 108 & ";")
                mysql.Close(myconn)
                ' Closing here fires FormClosing, so its row 109 write runs before this
                ' confirmation appears.
                Me.Close()
                MsgBox("Licentie is correct en gevalideerd!", MsgBoxStyle.Information, "Waarschuwing")
            Else
                MsgBox("De ingegeven licentie is niet correct!", MsgBoxStyle.Critical, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
            End If
        Else
            MsgBox("Licentie sleutel is niet correct!", MsgBoxStyle.Critical, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
        End If

    End Sub

    Private Sub frmAddLicence_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim myconn As ADODB.Connection = mysql.open("", "", "", "", True)
            myconn.Execute("update tblsettings3 set fldvalue = '" & Format(Now.Date.AddDays(-6), "yyyy-MM-dd") & "' where fldterminal = 0 and fldid = " & 109 & ";")
            mysql.Close(myconn)
        Catch ex As Exception
            ' Exceptions go to the shared error handler rather than propagating, so closing
            ' continues.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub frmAddLicence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = clGlobal.ST3(108)
    End Sub
End Class
