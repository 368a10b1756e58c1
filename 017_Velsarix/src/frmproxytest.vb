' Fetches a URL with a Chilkat Http object configured from the form's text boxes, and reports the
' result in TextBox1. Button1 routes the request through an HTTP proxy using the proxy fields and
' the chosen auth method, while Button2 (via Button2_Click_1) routes it through a SOCKS proxy
' built from the same host, port and credential fields. Button2_Click sends Basic, NTLM and Digest
' requests one after another, and the first failure ends it. Each handler creates fresh Http
' objects, so the form controls are the only state shared between clicks.
Option Explicit On
Imports Chilkat

Public Class frmproxytest

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim bClick As Boolean

        ' Create a new Chilkat Http object.
        Dim oHttp As New Chilkat.Http()

        ' A failed unlock overwrites TextBox1 but configuration still continues; the check before
        ' the request is what stops the handler.
        bClick = oHttp.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        If (bClick <> True) Then
            TextBox1.Text = "unlock failed" & vbCrLf
        End If

        oHttp.SessionLogFilename = "c:\presysfolder\httpSessionLog.txt"

        oHttp.ProxyLoginDomain = txtProxyLoginDomain.Text
        oHttp.ProxyPassword = txtProxyPassword.Text
        ' Val reads only the leading number, so "8080x" gives 8080 and empty or non-numeric text
        ' gives 0; CInt then converts that Double.
        oHttp.ProxyPort = CInt(Val(txtProxyPort.Text))
        oHttp.ProxyAuthMethod = ComboBox1.Text
        oHttp.ProxyDomain = txtProxyDomain.Text
        oHttp.ProxyLogin = txtProxyLogin.Text
        ' These flags are set from the radio buttons' current state, so choosing RadioButton1
        ' leaves both NTLM and Digest off.
        oHttp.NtlmAuth = RadioButton2.Checked
        oHttp.DigestAuth = RadioButton3.Checked
        ' This line runs on every click, so it appears even when configuration succeeded.
        TextBox1.AppendText("error? =>" & oHttp.LastErrorText & vbCrLf)

        If (bClick <> True) Then
            TextBox1.AppendText("error : " & oHttp.LastErrorText & vbCrLf)
            Exit Sub
        End If

        Dim response As String
        ' The returned body is appended without checking LastMethodSuccess.
        response = oHttp.QuickGetStr(txturl.Text)

        TextBox1.AppendText("Result = " & response & vbCrLf)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' TEST 2

        ' Create a new Chilkat Http object.
        Dim oHttp As New Chilkat.Http()

        Dim bClick As Boolean
        ' Unlike Button1, a failed unlock appends the error and exits at once.
        bClick = oHttp.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        If (bClick <> True) Then
            TextBox1.AppendText(oHttp.LastErrorText & vbCrLf)
            Exit Sub
        End If


        ' The proxy login fields are reused here as the target server's credentials.
        oHttp.Login = txtProxyLogin.Text
        oHttp.Password = txtProxyPassword.Text

        ' For Basic authentication, login and password are provided.
        Dim strResponse As String
        strResponse = oHttp.QuickGetStr("https://booking.example/test.php")


        If (oHttp.LastMethodSuccess <> True) Then
            TextBox1.AppendText(oHttp.LastErrorText & vbCrLf)
            Exit Sub
        End If
        ' CType turns LastStatus into text, so 200 becomes "200"; no line break follows, so the
        ' body continues on the same line.
        TextBox1.AppendText("HTTP status code for Basic authentication: " + CType(oHttp.LastStatus, String))
        TextBox1.AppendText(strResponse & vbCrLf)

        ' To use NTLM authentication, provide the NtlmAuth property = True.
        ' In this example, the login and password properties are not provided,
        ' and the Windows login/password for the logged-in user are used.
        ' The Chilkat library can also accept login/password properties to run
        ' the NTLM authentication as a specific user.
        Dim http2 As New Chilkat.Http()

        ' This request and the Digest request report to the console rather than TextBox1.
        http2.NtlmAuth = True
        http2.SessionLogFilename = "ntlmAuthLog.txt"
        strResponse = http2.QuickGetStr("http://localhost/xyz.html")
        If (http2.LastMethodSuccess <> True) Then
            Console.WriteLine(http2.LastErrorText)
            Exit Sub
        End If
        Console.WriteLine("HTTP status code for NTLM authentication: " + CType(http2.LastStatus, String))

        ' Choose either Basic, NTLM, or Digest authentication
        ' This example uses digest, which is encrypted.
        Dim http3 As New Chilkat.Http()
        http3.DigestAuth = True
        http3.SessionLogFilename = "digestAuthLog.txt"
        strResponse = http3.QuickGetStr("http://localhost/xyz.html")
        If (http3.LastMethodSuccess <> True) Then
            Console.WriteLine(http3.LastErrorText)
            Exit Sub
        End If
        Console.WriteLine("HTTP status code for Digest authentication: " + CType(http3.LastStatus, String))

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '  test sock
        Dim strRes As String
        Dim Challick As Chilkat.Http
        Challick = New Chilkat.Http()
        Dim bClick As Boolean = False
        bClick = Challick.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        If (bClick <> True) Then
            ' Nothing later checks bClick, so the SOCKS request is still attempted after a failed
            ' unlock.
            TextBox1.Text = "unlock failed" & vbCrLf
        End If
        ' The Decimal from the spinner is converted implicitly, so a value of 5 selects SOCKS5.
        Challick.SocksVersion = NumericUpDown1.Value
        Challick.SocksHostname = txtProxyDomain.Text
        Challick.SocksPort = CInt(Val(txtProxyPort.Text))
        Challick.SocksUsername = txtProxyLogin.Text
        Challick.SocksPassword = txtProxyPassword.Text

        strRes = Challick.QuickGetStr(txturl.Text)
        If (Challick.LastMethodSuccess <> True) Then
            TextBox1.AppendText("socks !! error : " & Challick.LastErrorText)
            Exit Sub
        End If

        ' No line break is appended, so the next click's output continues on this line.
        TextBox1.AppendText("result socks5 : " & strRes)


    End Sub
End Class
