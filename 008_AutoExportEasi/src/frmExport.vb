Imports System.IO
Imports JalveRix.clGlobal
Public Class frmExport
    Dim cm As New JalveRix.clCommon
    Dim export As New DraveZa.easi
    Dim mysql As New JalveRix.clMySQL
    Dim folder As String = PRESYSFOLDER
    Dim exportlocation As String = ""
    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub txtStatus_TextChanged(sender As Object, e As EventArgs) Handles txtStatus.TextChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        txtStatus.Text &= "Start :" & Now
        Application.DoEvents()
        ' The timer is stopped before exporting so a later tick, which the DoEvents calls could
        ' process, cannot start a second export.
        Timer1.Enabled = False
        pr_export()
    End Sub
    Private Sub pr_export()
        txtStatus.Text &= vbCrLf & "Start to export on " & Now & vbCrLf
        txtStatus.Text &= vbCrLf & folder
        Application.DoEvents()
        ' folder keeps the combined path, so another call to pr_export would nest a further easi
        ' level.
        folder = IO.Path.Combine(folder, "easi")
        If My.Computer.FileSystem.DirectoryExists(folder) = False Then
            My.Computer.FileSystem.CreateDirectory(folder)
            txtStatus.Text &= vbCrLf & "Create " & folder
            Application.DoEvents()
        End If
        For Each file As String In My.Computer.FileSystem.GetFiles(folder, _
              FileIO.SearchOption.SearchTopLevelOnly, "*.pdn")
            txtStatus.Text &= vbCrLf & vbCrLf & file
            Application.DoEvents()
            Dim fileText As String = My.Computer.FileSystem.ReadAllText(file)
            Dim lst() As String = Split(fileText, vbCrLf)
            For Each item As String In lst
                ' Only the first colon splits, so colons stay inside the value:
                ' "location:C:\Exports" gives key "location" and value "C:\Exports". Keys match in
                ' any case, and values are used untrimmed.
                Dim temp() As String = Split(item, ":", 2)
                If LCase(temp(0)) = "server" Then
                    server = temp(1)
                    txtStatus.Text &= vbCrLf & "    Server : " & server
                ElseIf LCase(temp(0)) = "database" Then
                    database = temp(1)
                    txtStatus.Text &= vbCrLf & "    database : " & database
                ElseIf LCase(temp(0)) = "pwd" Then
                    PWD = temp(1)
                    txtStatus.Text &= vbCrLf & "    password : *****"
                ElseIf LCase(temp(0)) = "uid" Then
                    UID = temp(1)
                    txtStatus.Text &= vbCrLf & "    user : " & UID
                ElseIf LCase(temp(0)) = "port" Then
                    JalveRix.clGlobal.mysqlPort = temp(1)
                    txtStatus.Text &= vbCrLf & "    port : " & JalveRix.clGlobal.mysqlPort
                ElseIf LCase(temp(0)) = "location" Then
                    ' exportlocation is not cleared between files, so a .pdn file without a
                    ' location line reuses the previous file's location.
                    exportlocation = temp(1)
                    txtStatus.Text &= vbCrLf & "    location : " & exportlocation
                End If
            Next
            If exportlocation.Length = 0 Then exportlocation = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "EASI")
            If My.Computer.FileSystem.DirectoryExists(exportlocation) = False Then
                My.Computer.FileSystem.CreateDirectory(exportlocation)
                txtStatus.Text &= vbCrLf & "Create export folder : " & exportlocation
            End If
            txtStatus.Text &= vbCrLf & "    export location  : " & exportlocation
            Application.DoEvents()

            Dim setup As New JalveRix.clSetup
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", False)
            ' Finally closes the connection even if LoadSettings or the insert throws; the
            ' exception still leaves pr_export.
            Try
            setup.LoadSettings(cn, False, False)
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'Easi Export','Auto Export',?,?);"
            ' ADODB binds parameters to the ? markers by position, so the computer name must be
            ' appended before the user name.
            cmd.Parameters.Append(cmd.CreateParameter("computername", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, My.Computer.Name))
            cmd.Parameters.Append(cmd.CreateParameter("username", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, My.User.Name))
            cmd.Execute()
            Finally
            mysql.Close(cn)
            End Try

            Dim errorline As String = export.ExportToEasi(False, exportlocation, txtStatus)
            txtStatus.Text &= vbCrLf & errorline

            Application.DoEvents()
        Next
        txtStatus.Text &= vbCrLf & vbCrLf & "stop export on " & Now
        Application.DoEvents()

        ' we write the log
        If exportlocation.Length = 0 Then exportlocation = folder
        ' The True argument appends to log.txt, so each run adds its status after earlier runs.
        Using writer As StreamWriter = New StreamWriter(IO.Path.Combine(exportlocation, "log.txt"), True)
            writer.WriteLine(txtStatus.Text)
        End Using

        Application.Exit()



    End Sub
End Class
