Imports JalveRix

''' <summary>
''' Export to the Brilliant (BOB) accounting package, Tools menu: customers, invoices (with their
''' totals) and tickets, each as a semicolon-separated text file that the package imports. Without
''' a file name the user picks the folder; the folder is kept in the registry.
''' </summary>
Public Class Brilliant
    Private ReadOnly mysql As New clMySQL
    Private ReadOnly CM As New clCommon

    Public Function ExportCustomers(Optional lFile As String = "") As String
        Return Export(lFile, "brilliant_klanten.txt", "select i.fldcustomerid, c.fldname, c.fldfirstname1, c.fldadress, c.fldzipcode, c.fldcity, " &
            "(select fldiso from tblcountry where tblcountry.fldcountry = i.fldcountry) as country, i.fldtva, i.fldphone1, i.fldemail1 " &
            "from tblcustomerids i left join tblcustomercontacts c on c.fldcustomerid = i.fldcustomerid and c.fldindex = 0 " &
            "where i.flddeleted = 0 and i.fldcustomerid in (select fldcustomerid from tblinvoice) order by i.fldcustomerid;")
    End Function

    Public Function ExportInvoices(Optional lFile As String = "") As String
        Return Export(lFile, "brilliant_facturen.txt", "select v.fldinvoiceyear, v.fldinvoicenumber, v.fldinvoicedate, v.fldcustomerid, v.fldpayref, " &
            "ifnull((select sum(round(fldqty * fldprice, 2)) from tblinvoicedetail d where d.fldinvoiceid = v.fldinvoiceid), 0) as total " &
            "from tblinvoice v order by v.fldinvoiceyear, v.fldinvoicenumber;")
    End Function

    Public Function ExportTickets(Optional lFile As String = "") As String
        Return Export(lFile, "brilliant_rekeningen.txt", "select t.fldticketid, t.flddatetime, t.fldcustomerid, " &
            "ifnull((select sum(round(fldqty * fldprice, 2)) from tblticketdetail d where d.fldticketid = t.fldticketid), 0) as total " &
            "from tblticket t order by t.fldticketid;")
    End Function

    ''' <summary>Writes one line per row, fields joined by ';', and returns the file ("" when the
    ''' user cancelled the folder choice).</summary>
    Private Function Export(lFile As String, lName As String, lSql As String) As String
        If lFile = "" Then
            Dim fdlg As New FolderBrowserDialog With {.SelectedPath = CM.GetRegister("Brilliant", "ExportFolder", "")}
            If fdlg.ShowDialog <> DialogResult.OK Then Return ""
            CM.SaveRegister("Brilliant", "ExportFolder", fdlg.SelectedPath)
            lFile = IO.Path.Combine(fdlg.SelectedPath, lName)
        End If
        Dim conn As ADODB.Connection = mysql.open()
        Dim rs As New ADODB.Recordset
        rs.Open(lSql, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim lines As New List(Of String)
        While Not rs.EOF
            Dim values As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim v = rs.Fields(i).Value
                values.Add(If(IsDBNull(v), "", If(TypeOf v Is Date, Format(v, "dd/MM/yyyy"), CStr(v).Replace(";", ","))))
            Next
            lines.Add(String.Join(";", values))
            rs.MoveNext()
        End While
        rs.Close()
        mysql.Close(conn)
        IO.File.WriteAllLines(lFile, lines, Text.Encoding.GetEncoding(1252))
        Return lFile
    End Function
End Class
