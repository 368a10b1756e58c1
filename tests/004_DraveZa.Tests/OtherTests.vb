Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal
Imports DraveZa

Public Class OtherTests
    ''' <summary>017 Postcodes: the lookup service (reached through a proxy on 127.0.0.1 that answers as
    ''' the service does) returns the town for a Dutch postal code.</summary>
    <Fact>
    Public Sub PostalSearchReturnsTheTown()
        Start()
        ST1(142) = True : ST1(204) = False
        Dim server As New TcpListener(IPAddress.Loopback, 0)
        server.Start()
        Dim asked As String = ""
        Dim t = Threading.Tasks.Task.Run(Sub()
                                              Using c = server.AcceptTcpClient(), s = c.GetStream(), r As New StreamReader(s)
                                                  asked = r.ReadLine()
                                                  Dim reply = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "NL/1234/Zwolle/Dorpsstraat/Overijssel<br>")
                                                  s.Write(reply, 0, reply.Length)
                                              End Using
                                          End Sub)
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(server.LocalEndpoint, IPEndPoint).Port)
        Dim f As New frmSearchPostal
        f.Show()
        f.cbCountry.SelectedItem = f.cbCountry.Items.Cast(Of clsLibrary.lstCountry)().First(Function(c) c.GetISO = "NL")
        f.txtPostal.Text = "1234AB"
        f.btOK.PerformClick()
        t.Wait(5000)
        server.Stop()
        Assert.Contains("country=NL&zip=1234&zipcom=AB", asked)
        Assert.Equal({"Zwolle", "Dorpsstraat", "Overijssel"}, {f.txtCity.Text, f.txtstreet.Text, f.txtstate.Text})
        f.btExit.PerformClick()
        Assert.False(f.Visible)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>017 Importeren klanten: each line of adressen.csv (in the presys folder) becomes a customer
    ''' linked to criterion 11; an empty name takes the e-mail address.</summary>
    <Fact>
    Public Sub CustomerImportMakesLinkedCustomers()
        Start()
        PRESYSFOLDER = TempDir() & "/"
        Dim m = "imp" & Rnd.Next()
        File.WriteAllText(PRESYSFOLDER & "adressen.csv", "1;" & m & "a@ex.test;Klant Een" & vbCrLf & "2;" & m & "b@ex.test;")
        Dim f As New frmImportcustomer
        f.Show()
        f.btImport.PerformClick()
        Assert.Equal({"2"}, Messages)
        Assert.Equal("Klant Een|11," & m & "b@ex.test|11", Scalar("select group_concat(concat(fldname, '|', fldlinkedid) order by fldemail1) from tblcustomerids i join tblcustomercontacts c on c.fldcustomerid = i.fldcustomerid and fldindex = 0 join tblcustomerlinked l on l.fldcustomerid = i.fldcustomerid where fldemail1 like ?", m & "%"))
        f.Close()
    End Sub
End Class
