Imports JalveRix

Public Class frmBrowser

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles btRefresh.Click
        WebBrowser1.Refresh()

    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles btHome.Click
        WebBrowser1.GoHome()
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles btBack.Click
        WebBrowser1.GoBack()

    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles btforward.Click
        WebBrowser1.GoForward()

    End Sub

    Private Sub tbGo_Click(sender As Object, e As System.EventArgs) Handles tbGo.Click
        search()
    End Sub

    ''' <summary>
    ''' Shared by the Go button, Enter in the address box and the licence menu item, so all three
    ''' navigate the same way.
    ''' </summary>
    Public Sub search()

        Dim str As String
        str = txtAdress.Text

        Dim url As System.Uri = Nothing
        If str <> "" And str <> "http://" And str.StartsWith("http://") Or str.StartsWith("https://") Or str.StartsWith("ftp://") Then
            ' The text must parse as an absolute URI here, or no navigation happens.
            If System.Uri.TryCreate(str, System.UriKind.Absolute, url) Then
                WebBrowser1.Navigate(url)
            End If
        ElseIf str <> "http://" Then
            ' The prefixed text is written back into the box, so the user sees the address that
            ' was actually requested.
            txtAdress.Text = "http://" + txtAdress.Text
            If System.Uri.TryCreate(txtAdress.Text, System.UriKind.Absolute, url) Then
                WebBrowser1.Navigate(url)
            End If
        End If

    End Sub

    Private Sub WebBrowser1_CanGoBackChanged(sender As Object, e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        ' Enabled simply mirrors CanGoBack, so the button is greyed out whenever there is no
        ' history to go back to.
        If WebBrowser1.CanGoBack = False Then
            btBack.Enabled = False
        Else
            btBack.Enabled = True
        End If

    End Sub

    Private Sub WebBrowser1_CanGoForwardChanged(sender As Object, e As System.EventArgs) Handles WebBrowser1.CanGoForwardChanged
        ' Same mirroring as above, for the forward button and CanGoForward.
        If WebBrowser1.CanGoForward = False Then
            btforward.Enabled = False
        Else
            btforward.Enabled = True
        End If


    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim str As String
        ' Both this handler and the Navigated handler overwrite the address box with the browser's
        ' current URL, so a redirect replaces what was typed.
        str = WebBrowser1.Url.ToString
        txtAdress.Text = str


    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged(sender As Object, e As System.EventArgs) Handles WebBrowser1.DocumentTitleChanged
        Dim doc As String
        doc = WebBrowser1.DocumentTitle
        ' The page title is appended to a fixed prefix, replacing any translated title set in
        ' translate.
        Me.Text = "Presys webbrowser - " + doc


    End Sub

    Private Sub WebBrowser1_Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        Dim str As String
        str = WebBrowser1.Url.ToString
        txtAdress.Text = str

    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        Dim s As String
        ' Copies the browser's status text, such as a hovered link, into the status label.
        s = WebBrowser1.StatusText
        lblstatus.Text = s


    End Sub

    Private Sub frmBrowser_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Runs whenever the client area is resized, passing the current WindowState and this
        ' form's toolbar to cm.
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)

    End Sub

    Private Sub frmBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge of this form's toolbar into the main form's toolstrip, so the main
        ' toolbar does not keep this form's buttons after closing.
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels are translated before the first page loads.
        translate()
        ' Translation runs first, then the browser opens its home page, so the form starts on that
        ' page.
        WebBrowser1.GoHome()

    End Sub

    Private Sub txtAdress_Click(sender As Object, e As System.EventArgs) Handles txtAdress.Click

    End Sub

    ''' <summary>
    ''' Enter in the address box acts the same as the Go button.
    ''' </summary>
    Private Sub txtAdress_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAdress.KeyDown
        If e.KeyCode = Keys.Enter Then
            search()
        End If
    End Sub

    Private Sub CheckLicenceScriptToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CheckLicenceScriptToolStripMenuItem.Click
        Dim str As String = "http://www.vendor.example/presys/presyslicence.php?id=" + clGlobal.ST3(108)
        txtAdress.Text = str
        search()

    End Sub

    Private Sub translate()
        Try
            ' When _ML is not True, the designer texts stay as they are.
            If clGlobal._ML = True Then

                ' Entries 12 to 22 of clGlobal._TL feed these labels. The Go button's tooltip uses
                ' entry 20 rather than its text's entry 19.
                Me.Text = clGlobal._TL(12)
                btHome.Text = clGlobal._TL(13)
                btHome.ToolTipText = clGlobal._TL(13)
                btRefresh.Text = clGlobal._TL(14)
                btRefresh.ToolTipText = clGlobal._TL(14)
                btBack.Text = clGlobal._TL(15)
                btBack.ToolTipText = clGlobal._TL(15)
                btforward.Text = clGlobal._TL(16)
                btforward.Text = clGlobal._TL(16)
                ToolStripLabel1.Text = clGlobal._TL(18)
                tbGo.Text = clGlobal._TL(19)
                tbGo.ToolTipText = clGlobal._TL(20)

                btSpecial.Text = clGlobal._TL(21)
                btSpecial.ToolTipText = clGlobal._TL(21)
                CheckLicenceScriptToolStripMenuItem.Text = clGlobal._TL(22)


            End If
        Catch ex As Exception

            ' A failing lookup is handed to the shared error handler, so a translation error does
            ' not stop the form from loading.
            Dim m As New clMySQL()
            m.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Created with the form; only the resize handler uses it.
    ''' </summary>
    Dim cm As New clCommon

End Class
