' Builds two throwaway databases from the repository schema, each with one customer, invoice line
' and payment, and writes a .pdn descriptor for each into an easi folder under a temporary root.
' It then points the global program folder at that root and runs the export form as the
' application's message loop. Once that returns, it reads the fixed-width export files from each
' database's location and dossier subfolder. Sh finds the repository root by walking up from the
' test binaries until db/schema.sql appears.
Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal

Public Class ExportTests
    ''' <summary>Runs a bash command in the repository's root and fails on a non-zero exit.</summary>
    Private Sub Sh(command As String)
        ' Each pass moves up one directory. TrimEnd drops a trailing slash, because without it
        ' GetDirectoryName would return the same folder instead of its parent.
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "db", "schema.sql"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' The command is wrapped in double quotes for bash -c, so it must not contain double
        ' quotes itself; every caller here uses only single quotes.
        Dim p = Process.Start(New ProcessStartInfo("bash", "-c """ & command & """") With {.WorkingDirectory = root, .UseShellExecute = False})
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception(command)
    End Sub

    ''' <summary>A fresh database (schema and parts) with its dossier name and one customer, invoice
    ''' and payment; returns the .pdn text that points at it and at location.</summary>
    Private Function Database(db As String, dossier As String, customer As String, location As String) As String
        ' Drops and recreates the database, then loads schema.sql and each parts file in glob
        ' order. The loop exits non-zero on the first file that fails to load, which makes Sh
        ' throw.
        Sh("M='mysql -h127.0.0.1 -uvelsarix -pvelsarix'; $M -e 'drop database if exists " & db & "; create database " & db & "' && for f in db/schema.sql db/parts/*.sql; do $M " & db & " < $f || exit 1; done")
        Dim cn = New clMySQL().open("127.0.0.1", db, "velsarix", "velsarix", True)
        For Each q In {"replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)", "replace into tblsettings3 (fldid,fldterminal,fldvalue) values (164,0,?)",
                         "replace into tblcountry (fldcountry, fldiso) values (22, 'BE')", "insert into tblcustomerids (fldcustomerid, fldlanguage, fldcountry) values (77, 1, 22)", "insert into tblcustomercontacts (fldcustomerid, fldindex, fldname, fldcity) values (77, 0, ?, 'Brugge')",
                         "insert into tblinvoice (fldinvoiceid, fldinvoiceyear, fldinvoicenumber, fldinvoicedate, fldpaydate, fldcustomerid, fldpayref) values (5, 2026, 42, curdate(), curdate(), 77, '+++202/6000/04228+++')",
                         "insert into tblinvoicedetail (fldinvoiceid, fldsequence, flddescription, fldqty, fldnights, fldprice, fldtva, fldproductid, fldaccount) values (5, 1, 'Huur', 1, 1, 80, 1, 3, 700000)",
                         "insert into tblinvoicepayment (fldid, fldinvoiceid, fldsum, fldinfo, fldmethod, flddatetime, fldcustomerid) values (9, 5, 80, 'Cash', 1, now(), 77)"}
            Dim c As New ADODB.Command With {.ActiveConnection = cn, .CommandText = q}
            ' Only the two statements with a placeholder get a text parameter. The settings row
            ' containing 164 takes the dossier name and the contact row takes the customer name.
            If q.Contains("?") Then c.Parameters.Append(c.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, , 255, If(q.Contains("164"), dossier, customer)))
            c.Execute()
        Next
        cn.Close()
        ' The descriptor is a set of key:value lines joined with CRLF. Location is the folder
        ' where the test later looks for this database's exports.
        Return String.Join(vbCrLf, {"server:127.0.0.1", "database:" & db, "uid:velsarix", "pwd:velsarix", "port:3306", "location:" & location})
    End Function

    ''' <summary>The program as started: it exports each .pdn of the easi folder and exits.</summary>
    <Fact>
    Public Sub ExportsEachDatabaseOfTheEasiFolderAndLogs()
        Dim root = Path.Combine(Path.GetTempPath(), "aee" & New Random().Next())
        Directory.CreateDirectory(Path.Combine(root, "easi"))
        Dim loc1 = Path.Combine(root, "out1"), loc2 = Path.Combine(root, "out2")
        File.WriteAllText(Path.Combine(root, "easi", "1.pdn"), Database("aee008a", "dosA", "Eerstemans", loc1))
        File.WriteAllText(Path.Combine(root, "easi", "2.pdn"), Database("aee008b", "dosB", "Tweedemans", loc2))
        ' The export form is created only after this global is set, so it sees the temporary root
        ' with its easi folder.
        PRESYSFOLDER = root
        Application.Run(New AutoExportEasi.frmExport)

        For Each x In {(loc1, "dosA", "Eerstemans"), (loc2, "dosB", "Tweedemans")}
            Dim dir = Path.Combine(x.Item1, x.Item2)
            Dim read = Function(suffix As String) File.ReadAllText(Directory.GetFiles(dir, "*" & suffix).Single())
            ' Expected customer line: the id zero-padded to nine digits and the ISO code, then the
            ' name left-justified to 10 characters and the name plus a space to 30. For a
            ' ten-letter name that is 9 + 2 + 10 + 30 = 51 characters.
            Assert.Equal("000000077BE" & Left(x.Item3 & Space(10), 10) & Left(x.Item3 & " " & Space(30), 30), read("-customers.txt").Substring(0, 51))
            Assert.Contains("EURF000000042", read("-invoices-V1.txt"))
            Assert.StartsWith("000700000F000000042Huur ", read("-invoices-V2.txt"))
            Assert.EndsWith("0+++202/6000/04228+++", read("-payments-B1.txt"))
            ' Two parts after the split mean the payments file contains exactly one CRLF.
            Assert.Equal(2, read("-payments-B2.txt").Split({vbCrLf}, StringSplitOptions.None).Length)
        Next
        ' The log of the run goes to the export location of the last .pdn read.
        Dim log = File.ReadAllText({loc1, loc2}.Select(Function(l) Path.Combine(l, "log.txt")).Single(AddressOf File.Exists))
        Assert.Contains("database : aee008a", log)
        Assert.Contains("database : aee008b", log)
        Assert.Contains("export payments ==> ok", log)
    End Sub
End Class
