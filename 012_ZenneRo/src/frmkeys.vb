''' <summary>
''' Plain key handling, used when no access system (CAT, Dalnorio, Telnorex) is switched on: the
''' keys of one customer (tblkeys) are handed out and taken back, and each movement is written to
''' tblkeytransactions. A key belongs to one customer at a time.
''' </summary>
Public Class frmkeys
    Inherits Form

    ''' <summary>The reservation the keys are handed out for (0 from the customer card).</summary>
    Public Reservation As Long = 0
    Private customerid As Long = 0
    Private mysql As New clMySQL
    Friend WithEvents lstKeys As New ListBox With {.Dock = DockStyle.Fill}
    Friend WithEvents txtKey As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents btAdd As New Button With {.Text = "Uitgeven", .Dock = DockStyle.Right, .Width = 90}
    Friend WithEvents btReturn As New Button With {.Text = "Inleveren", .Dock = DockStyle.Bottom}
    Friend WithEvents btOK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Sleutels"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(320, 360)
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 26}
        top.Controls.Add(txtKey)
        top.Controls.Add(btAdd)
        Controls.Add(lstKeys)
        Controls.Add(top)
        Controls.Add(btReturn)
        Controls.Add(btOK)
        AcceptButton = btAdd
    End Sub

    ''' <summary>Shows the keys the customer holds.</summary>
    Public Sub LoadKeys(ByVal dbconn As ADODB.Connection, ByVal lCustomer As Long)
        customerid = lCustomer
        lstKeys.Items.Clear()
        Dim rs = RunSql(dbconn, "select fldkey from tblkeys where fldcustomerid = ? order by fldindex, fldkey;", lCustomer)
        Do While Not rs.EOF
            lstKeys.Items.Add(CStr(rs.Fields("fldkey").Value))
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>Hands out the typed key; False when it is empty or another customer holds it.</summary>
    Public Function AddKey(ByVal dbconn As ADODB.Connection, ByVal key As String) As Boolean
        key = key.Trim
        If key.Length = 0 OrElse customerid = 0 Then Return False
        Dim rs = RunSql(dbconn, "select fldcustomerid from tblkeys where fldkey = ?;", key)
        Dim held As Boolean = Not rs.EOF
        rs.Close()
        If held Then Return False
        RunSql(dbconn, "insert into tblkeys (fldkey, fldcustomerid, fldindex) values (?, ?, ?);", key, customerid, lstKeys.Items.Count)
        LogKey(dbconn, key, "Uitgegeven")
        LoadKeys(dbconn, customerid)
        Return True
    End Function

    ''' <summary>Takes a key of this customer back.</summary>
    Public Sub ReturnKey(ByVal dbconn As ADODB.Connection, ByVal key As String)
        RunSql(dbconn, "delete from tblkeys where fldkey = ? and fldcustomerid = ?;", key, customerid)
        LogKey(dbconn, key, "Ingeleverd")
        LoadKeys(dbconn, customerid)
    End Sub

    Private Sub LogKey(dbconn As ADODB.Connection, key As String, action As String)
        If Reservation > 0 Then action &= " (reservering " & Reservation & ")"
        RunSql(dbconn, "insert into tblkeytransactions (flddatetime, fldkey, fldinfo, fldcustomerid) values (now(), ?, ?, ?);", key, action, customerid)
    End Sub

    Private Sub btAdd_Click(sender As Object, e As EventArgs) Handles btAdd.Click
        Try
            Dim cn = mysql.open()
            If Not AddKey(cn, txtKey.Text) AndAlso txtKey.Text.Trim.Length > 0 Then
                MessageBox.Show("Deze sleutel is al uitgegeven!", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                txtKey.Clear()
            End If
            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btReturn_Click(sender As Object, e As EventArgs) Handles btReturn.Click
        If lstKeys.SelectedItem Is Nothing Then Exit Sub
        Try
            Dim cn = mysql.open()
            ReturnKey(cn, CStr(lstKeys.SelectedItem))
            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
