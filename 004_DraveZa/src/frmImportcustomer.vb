''' <summary>
''' Reads a semicolon-separated file from the system folder line by line, saves each row that has
''' enough fields as a customer, and then links that customer to id 11.
''' </summary>
Public Class frmImportcustomer

    Private Sub btImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImport.Click
        Dim frmLogin As String = IO.Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "adressen.csv")
        Dim s As String
        Dim c As String()
        Dim db As New JalveRix.clMySQL
        Dim cm As New JalveRix.clCommon
        s = cm.GetFileContents(frmLogin, "", False)
        c = Split(s, vbCrLf)
        MsgBox(c.Length)
        For Each item In c
            Dim o As String()
            Dim csid As Int64
            Dim cn As ADODB.Connection
            o = Split(item, ";")
            ' Rows with fewer than three fields, such as a trailing empty line, are skipped, and
            ' field 0 is never read.
            If o.Length < 3 Then Continue For
            Customer1.Emptyfields(True)
            Customer1.SetEmail(o(1))
            ' A row like "x;a@b;" has no name, so the email is used as the name.
            If o(2).Length = 0 Then o(2) = o(1)
            Customer1.SetName(o(2))
            cn = db.open("", "", "", "", True)
            Customer1.SaveCustomer(cn)
            csid = Customer1.CurrentCustomer
            cn.Execute("insert into tblcustomerlinked (fldcustomerid,fldlinkedid)values(" & csid & ",11);")
            db.Close(cn)
        Next
    End Sub
End Class
