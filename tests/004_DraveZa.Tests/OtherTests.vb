Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal
Imports DraveZa

Public Class OtherTests
    ''' <summary>017 Postcodes: the lookup service (the stand-in of setting postalcodeurl) returns the
    ''' town and street for a Dutch postal code, asked as its digits and letters.</summary>
    <Fact>
    Public Sub PostalSearchReturnsTheTown()
        Start()
        ST1(142) = True : ST1(204) = False
        Dim f As New frmSearchPostal
        f.Show()
        f.cbCountry.SelectedItem = f.cbCountry.Items.Cast(Of clsLibrary.lstCountry)().First(Function(c) c.GetISO = "NL")
        f.txtPostal.Text = "1012JS"
        f.btOK.PerformClick()
        Assert.Equal({"Amsterdam", "Dam", "Noord-Holland"}, {f.txtCity.Text, f.txtstreet.Text, f.txtstate.Text})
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
