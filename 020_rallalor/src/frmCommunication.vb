' Runs one employee command per launch: on the timer tick it connects to the employee web service
' and reads a command from the program's command line. It then deletes, reads or writes that
' employee, moving data between the service's employeeInfo objects and telnorex customer files.
' Communication creates the shared myservice client and checks the service version, and
' ReadCustomer, writecustomer and DeleteCustomer all use that client, so Communication must
' succeed before any of them. Progress and errors go to a daily log file through CreateLog, and
' the application exits when the tick ends.
Imports Microsoft.VisualBasic.FileIO

Public Class frmCommunication

    ''' <summary>
    ''' Created anew on each Communication call; it is Nothing until then.
    ''' </summary>
    Dim myservice As ServiceReference1.EmployeeServiceEndpointClient
    Dim telnorex As New telnorex

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Returns True only when the client is built and getVersion reports 6. Any exception or other
    ''' version shows a message box and returns False, and the tick then skips all commands.
    ''' </summary>
    Private Function Communication() As Boolean
        Dim result As Boolean = False
        Try
            myservice = New ServiceReference1.EmployeeServiceEndpointClient
            ' Credentials must be set before the first service call, getVersion.
            myservice.ClientCredentials.UserName.UserName = "<service-username>"
            myservice.ClientCredentials.UserName.Password = "<service-password>"

            Dim version As Integer = myservice.getVersion()
            If version = 6 Then
                result = True
            Else
                MsgBox("Verkeerde service versie voor koppeling. De verise moet 6 zijn.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return result
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim logfile As String = Now() & vbCrLf
            ' Disabling the timer first keeps this handler from running again while the slow
            ' service calls are in progress. The tick ends with Application.Exit either way.
            Timer1.Enabled = False
            ' Under Mono the service calls must not hand their replies to this (blocked) UI thread.
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            If Communication() = True Then
                Dim receiveinfo As String
                Dim datetowrite As String
                Dim stype As String
                Dim keyinfo As ServiceReference1.employeeKeyInfo
                Dim emp As ServiceReference1.employeeInfo

                ' Command() returns the raw command-line arguments; the first character picks the
                ' action and the rest is the employee code, e.g. "r1234" gives stype "r" and nn
                ' "1234".
                receiveinfo = Command()
                logfile = logfile & "        Received command : " & receiveinfo & vbCrLf

                ' Any other first letter keeps "?", which no Case below matches, so only the log
                ' line is written.
                stype = "?"
                If receiveinfo.StartsWith("d") Then
                    stype = "d"
                    lblAction.Text = "Deleting"
                ElseIf receiveinfo.StartsWith("w") Then
                    stype = "w"
                    lblAction.Text = "Writing"
                ElseIf receiveinfo.StartsWith("r") Then
                    stype = "r"
                    lblAction.Text = "Reading"
                End If
                lblAction.Refresh()

                ' An empty command line makes Substring(1) throw; the outer Catch then shows the
                ' message and the app exits without logging.
                Dim nn As String = receiveinfo.Substring(1)

                keyinfo = New ServiceReference1.employeeKeyInfo

                keyinfo.keyType = 0
                keyinfo.employeeCode = nn

                Select Case stype
                    ' Deletion does not remove the employee from the service: it deactivates the
                    ' record, clears its badges and updates it in place, then removes the local
                    ' telnorex file.
                    Case "d"
                        emp = ReadCustomer(keyinfo)
                        If Not IsNothing(emp) Then
                            emp.acActive = False
                            ' Each ...Specified flag must be True, or XmlSerializer omits the
                            ' matching value-type field from the request and the service never
                            ' sees the change.
                            emp.acActiveSpecified = True
                            emp.active = False
                            emp.activeSpecified = True
                            emp.clearExistingBadgeItemInfos = True
                            emp.clearExistingBadgeItemInfosSpecified = True
                            emp.badgeItemInfos = Nothing

                            writecustomer(emp, keyinfo)

                            Dim destination As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "telnorex", nn)
                            ' DeleteFile throws when the file is missing, which skips CreateLog
                            ' and ends in the outer message box.
                            My.Computer.FileSystem.DeleteFile(destination)
                        End If

                    Case "r"
                        emp = ReadCustomer(keyinfo)
                        If Not IsNothing(emp) Then
                            Dim customer As New telnorex.TelnorexCustomer(nn)
                            customer.SetNames(emp.firstName, emp.lastName)
                            customer.SetActive(emp.active)
                            customer.SetIgnoreAntiPassBack(emp.ignoreAntiPassback)
                            ' Badges are cleared unconditionally, whereas ClearAccessProfiles
                            ' below runs only when the service returned a profile list.
                            customer.ClearBadges()
                            If Not IsNothing(emp.badgeItemInfos) Then
                                For Each badge As ServiceReference1.badgeItemInfo In emp.badgeItemInfos.ToArray()
                                    ' Badge numbers travel as strings in the telnorex file, and
                                    ' the write case converts them back with CLng.
                                    customer.AddBadge(badge.isValid, CStr(badge.badgeNumber), badge.startTimestamp, badge.stopTimestamp)
                                Next
                            End If
                            If Not IsNothing(emp.accessProfileEmployeeItemInfos) Then
                                customer.ClearAccessProfiles()
                                For Each ap As ServiceReference1.accessProfileEmployeeItemInfo In emp.accessProfileEmployeeItemInfos.ToArray()
                                    customer.AddAccessProfile(ap.accessProfile, "")
                                Next
                            End If

                            ' receiveinfo is reused to hold what ToFile returns, which is then
                            ' only logged.
                            receiveinfo = customer.ToFile()
                            logfile = logfile & "        receive info = " & receiveinfo & vbCrLf
                        End If
                    Case "w"
                        ' A Nothing result, whether the employee is absent or the service answered
                        ' with a fault, makes this a create instead of an update.
                        emp = ReadCustomer(keyinfo)
                        Dim existing As Boolean = False
                        If Not IsNothing(emp) Then
                            existing = True
                        End If
                        Dim customer As New telnorex.TelnorexCustomer(nn)
                        ' FromFile loads the customer file for nn, and its return value is only
                        ' logged.
                        datetowrite = customer.FromFile()
                        logfile = logfile & "        date to write = " & datetowrite & vbCrLf
                        Dim Chris As New ServiceReference1.employeeInfo
                        Chris.employeeCode = nn
                        Chris.firstName = customer.GetFirstname()
                        Chris.lastName = customer.GetLAstname()
                        Chris.acActive = customer.GetActive()
                        Chris.acActiveSpecified = True
                        Chris.active = customer.GetActive()
                        Chris.activeSpecified = True
                        Chris.department = 101
                        Chris.departmentSpecified = True
                        Chris.ignoreAntiPassback = customer.GetIgnoreAntipassback()
                        Chris.ignoreAntiPassbackSpecified = True
                        Chris.clearExistingAccessProfiles = True
                        Chris.clearExistingAccessProfilesSpecified = True
                        Chris.clearExistingBadgeItemInfos = True
                        Chris.clearExistingBadgeItemInfosSpecified = True
                        Dim mybadges As List(Of telnorex.Badge) = customer.GetBadges()
                        Dim chbadge As ServiceReference1.badgeItemInfo
                        Dim mybadgelist As New List(Of ServiceReference1.badgeItemInfo)
                        For Each b As telnorex.Badge In mybadges
                            chbadge = New ServiceReference1.badgeItemInfo

                            ' CLng throws on a non-numeric badge number, aborting the whole write
                            ' through the outer Catch.
                            chbadge.badgeNumber = CLng(b.GetNumber())
                            chbadge.isValid = b.GetValid()
                            chbadge.badgeType = 22
                            chbadge.badgeTypeSpecified = True

                            chbadge.startTimestamp = b.GetFrom()
                            chbadge.startTimestampSpecified = True

                            chbadge.stopTimestamp = b.GetTill()
                            chbadge.stopTimestampSpecified = True

                            mybadgelist.Add(chbadge)
                        Next
                        ' A customer with no badges is always sent inactive, overriding the active
                        ' flag read from the file.
                        If mybadges.Count = 0 Then
                            Chris.acActive = False
                            Chris.active = False
                        End If
                        Chris.badgeItemInfos = mybadgelist.ToArray()

                        Dim myaccessprofiles As New List(Of ServiceReference1.accessProfileEmployeeItemInfo)
                        Dim chaccessprofile As ServiceReference1.accessProfileEmployeeItemInfo
                        For Each ac As telnorex.Access In customer.getAccessProfiles()
                            chaccessprofile = New ServiceReference1.accessProfileEmployeeItemInfo
                            chaccessprofile.accessProfile = ac.GetID()
                            myaccessprofiles.Add(chaccessprofile)
                        Next
                        Chris.accessProfileEmployeeItemInfos = myaccessprofiles.ToArray()

                        ' Passing Nothing as the key makes writecustomer call createEmployee; an
                        ' existing employee is updated by the same code key used for the read.
                        writecustomer(Chris, IIf(existing, keyinfo, Nothing))

                End Select


            End If
            ' Reached only when nothing above threw; when Communication fails, the log holds just
            ' the timestamp line.
            CreateLog(logfile)
        Catch e1 As Exception
            MsgBox(e1.Message)
        End Try
        Application.Exit()
    End Sub

    Private Sub DeleteCustomer(ByVal keyinfo As ServiceReference1.employeeKeyInfo)
        Try
            ' Service errors are caught and not passed on, so callers cannot tell whether the
            ' delete happened.
            myservice.deleteEmployee(keyinfo)
        Catch ex As Exception
            Dim logfile As String = Now() & vbCrLf
            logfile = logfile & ex.Message & vbCrLf
            logfile = logfile & keyinfo.ToString() & vbCrLf
        End Try
    End Sub
    ''' <summary>
    ''' A service fault returns Nothing, which callers treat the same as "guest not found".
    ''' Communication errors and timeouts are logged and rethrown.
    ''' </summary>
    Private Function ReadCustomer(ByVal keyinfo As ServiceReference1.employeeKeyInfo) As ServiceReference1.employeeInfo
        Dim emp As ServiceReference1.employeeInfo = Nothing
        Try
            emp = myservice.getEmployee(keyinfo)
        Catch ex As Exception
            Dim logfile As String = Now() & vbCrLf
            logfile = logfile & ex.Message & vbCrLf
            logfile = logfile & keyinfo.ToString() & vbCrLf
            CreateLog(logfile)
            ' FaultException derives from CommunicationException, so it is excluded explicitly:
            ' faults return Nothing, while transport failures and timeouts propagate to the tick's
            ' Catch after being logged.
            If (TypeOf ex Is System.ServiceModel.CommunicationException AndAlso Not TypeOf ex Is System.ServiceModel.FaultException) OrElse TypeOf ex Is TimeoutException Then
                Throw
            End If
        End Try

        Return emp
    End Function
    Private Function writecustomer(ByVal customer As ServiceReference1.employeeInfo, Optional ByVal keyinfo As ServiceReference1.employeeKeyInfo = Nothing) As Boolean
        Dim result As Boolean = False

        Try
            ' A Nothing key selects createEmployee; otherwise updateEmployee locates the record by
            ' keyinfo. Exceptions are logged and swallowed, so the tick continues.
            If IsNothing(keyinfo) Then
                myservice.createEmployee(customer)
            Else
                myservice.updateEmployee(keyinfo, customer)
            End If
        Catch ex As Exception
            Dim logfile As String = Now() & vbCrLf
            logfile = logfile & ex.Message & vbCrLf
            logfile = logfile & customer.ToString() & vbCrLf
            CreateLog(logfile)
        End Try

        Return result
    End Function
    Private Sub CreateLog(ByVal log As String)
        ' Logs go to a log folder under My Documents, created on first use.
        Dim logfile As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "log")
        If Not My.Computer.FileSystem.DirectoryExists(logfile) Then
            My.Computer.FileSystem.CreateDirectory(logfile)
        End If

        ' Each day gets one file named with the date as yyyyMMdd. The True argument to
        ' StreamWriter appends, so every run on the same day adds to the same file.
        logfile = IO.Path.Combine(logfile, Format(Now, "yyyyMMdd") & ".log")
        Dim logkweg As New System.IO.StreamWriter(logfile, True)
        logkweg.Write(log)
        logkweg.Close()
    End Sub

    Private Sub lblAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAction.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
