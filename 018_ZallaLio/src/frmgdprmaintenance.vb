' Lists customers whose latest activity (creation date, last reservation end or last invoice date)
' lies before a chosen date, and blanks the personal data of the rows the user selects. The search
' fills the grid from one query. Anonymising reads ids and names back from the selected grid rows,
' runs two updates per customer on one connection, records each customer in the GDPR register and
' removes its row. The toolstrip is merged into the main toolbar on resize and unmerged when the
' form closes.
Imports JalveRix
Imports JalveRix.clGlobal
Imports C1.Win.C1FlexGrid

''' <summary>
''' GDPR maintenance of customer data (017 Tools > GDPR, administrators only): lists the customers
''' with no reservation, invoice or creation since a date and anonymises the selected ones. Each
''' anonymised customer is written to the GDPR register (tblgdprtransactions) through
''' clCommon.UpdateGdprTransactions.
''' </summary>
Public Class frmgdprmaintenance
    Inherits Form
    Private mysql As New clMySQL
    Private cm As New clCommon
    Friend ToolStrip1 As New ToolStrip With {.ImageScalingSize = New Size(32, 32)}
    ''' <summary>
    ''' The default cutoff is five years before today, written as dd/MM/yyyy text.
    ''' </summary>
    Friend dtBefore As New ToolStripTextBox With {.Text = Format(Now.Date.AddYears(-5), "dd/MM/yyyy")}
    Friend WithEvents btSearch As New ToolStripButton("Zoeken")
    Friend WithEvents btAnonymise As New ToolStripButton("Anonimiseren")
    Friend WithEvents btExit As New ToolStripButton("Sluiten")
    ''' <summary>
    ''' ListBox selection lets several rows be chosen; anonymising acts on every selected row.
    ''' </summary>
    Friend vs As New C1FlexGrid With {.Dock = DockStyle.Fill, .SelectionMode = SelectionModeEnum.ListBox, .AllowEditing = False}

    Public Sub New()
        Text = "GDPR onderhoud klantgegevens"
        Size = New Size(800, 600)
        ToolStrip1.Items.AddRange({New ToolStripLabel("Geen activiteit sinds :"), dtBefore, btSearch, New ToolStripSeparator, btAnonymise, New ToolStripSeparator, btExit})
        ' Row 0 holds the headers and column 0 stays empty, which is why each AddItem string
        ' starts with a tab.
        vs.Rows.Count = 1 : vs.Cols.Count = 4
        vs.Cols(1).Name = "id" : vs(0, 1) = "Klant"
        vs.Cols(2).Name = "name" : vs(0, 2) = "Naam"
        vs.Cols(3).Name = "last" : vs(0, 3) = "Laatste activiteit"
        Controls.Add(vs)
        Controls.Add(ToolStrip1)
    End Sub

    Private Sub frmgdprmaintenance_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmgdprmaintenance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Takes the merged buttons back out of the main form's toolstrip.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>Customers not yet anonymised whose creation, reservations and invoices all lie before the date.</summary>
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        ' Text that is not a date makes the search return silently, with no message.
        If Not IsDate(dtBefore.Text) Then Exit Sub
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' Missing dates fall back to 1900-01-01, so a customer with no reservations or
            ' invoices is judged on the creation date alone. Example: created 2015-03-01, last
            ' reservation end 2017-06-30 and no invoice gives last = 2017-06-30, which is listed
            ' for a cutoff of 2019-01-01. Rows named 'GDPR' are excluded, and so are customers
            ' without an index-0 contact.
            Dim rs As ADODB.Recordset = RunSql(cn,
                "SELECT i.fldcustomerid, trim(concat(c.fldname,' ',c.fldfirstname1)) AS name, greatest(ifnull(i.fldcreatedate,'1900-01-01')," &
                " ifnull((SELECT max(fldenddate) FROM tblreservation r WHERE r.fldcustomer = i.fldcustomerid),'1900-01-01')," &
                " ifnull((SELECT max(fldinvoicedate) FROM tblinvoice v WHERE v.fldcustomerid = i.fldcustomerid),'1900-01-01')) AS last" &
                " FROM tblcustomerids i LEFT JOIN tblcustomercontacts c ON c.fldcustomerid = i.fldcustomerid AND c.fldindex = 0" &
                " WHERE i.fldcustomerid > 0 AND c.fldname <> 'GDPR' HAVING last < ? ORDER BY name;", Format(CDate(dtBefore.Text), "yyyy-MM-dd"))
            ' Keeps only the header row, so each search replaces the earlier results.
            vs.Rows.Count = 1
            Do While Not rs.EOF
                vs.AddItem(vbTab & rs.Fields("fldcustomerid").Value & vbTab & rs.Fields("name").Value & vbTab & Format(CDate(rs.Fields("last").Value), "dd/MM/yyyy"))
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AutoSizeCols()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs after an error as well, so the connection is always closed.
            mysql.Close(cn)
        End Try
    End Sub

    ''' <summary>Blanks the personal data of the selected customers; the customer ids, countries and
    ''' their reservations and invoices stay for the accounts and statistics.</summary>
    Private Sub btAnonymise_Click(sender As Object, e As EventArgs) Handles btAnonymise.Click
        If vs.Rows.Selected.Count = 0 Then Exit Sub
        If MessageBox.Show(vs.Rows.Selected.Count & " klant(en) definitief anonimiseren?", "GDPR", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' Goes from the bottom up so that RemoveItem does not shift rows that have not been
            ' visited yet.
            For i As Integer = vs.Rows.Count - 1 To 1 Step -1
                If vs.Rows(i).Selected Then
                    Dim id As Long = CLng(vs(i, "id"))
                    ' Updates every contact row of the customer, not only index 0. The name 'GDPR'
                    ' is what makes the search skip this customer later.
                    For Each q As String In {"UPDATE tblcustomercontacts SET fldname = 'GDPR', fldfirstname1 = '', fldfirstname2 = '', fldadress = '', fldcity = '', fldbirthdate = NULL, fldbirthplace = '', fldnationalnumber = '', fldidcard = '', fldchipid = '' WHERE fldcustomerid = ?;",
                                     "UPDATE tblcustomerids SET fldemail1 = '', fldemail2 = '', fldemail3 = '', fldphone1 = '', fldphone2 = '', fldmobile1 = '', fldmobile2 = '', fldfax1 = '', fldfax2 = '', fldcarid1 = '', fldcarid2 = '', fldcarid3 = '', fldccnumber = '', fldccnameoncard = '', fldccsecurity = '', fldmailing = 0 WHERE fldcustomerid = ?;"}
                        RunSql(cn, q, id)
                    Next
                    ' The name is read from the grid before the row is removed below.
                    cm.UpdateGdprTransactions(cn, CurrentUsername, id, CStr(vs(i, "name")), "Anonimiseren", "Geen activiteit sinds " & dtBefore.Text, "Geen", "GDPR onderhoud")
                    vs.RemoveItem(i)
                End If
            Next
        Catch ex As Exception
            ' An error stops the loop. Customers handled before it stay anonymised and off the
            ' grid, while the rest stay listed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Close()
    End Sub
End Class
