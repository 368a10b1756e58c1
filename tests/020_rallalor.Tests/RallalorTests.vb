' Runs rallalor.exe end to end against the employee service. Each test makes a fresh guest code
' and prepares one side. That side is either the employee record on the service or the hand-off
' file written through telnorex.TelnorexCustomer. The test then runs the executable with a
' one-letter command glued to the code and checks the other side. "r" goes from service to file,
' "w" from file to service, and "d" clears the service record and the file. The tests share only
' the service address, and their fresh codes keep them apart from each other and from earlier
' runs.
Imports System.IO
Imports System.ServiceModel
Imports rallalor.ServiceReference1
Imports Xunit

' rallalor.exe as 012 and 024 start it (r|w|d + guest code, the hand-off file in the temp folder's
' telnorex folder), against the employee service stand-in (stubs/EmployeeService, 127.0.0.1:27030).
Public Class RallalorTests
    ''' <summary>
    ''' A new client is built on every call, bound with BasicHttpBinding to the fixed local address
    ''' the service listens on.
    ''' </summary>
    Private Shared Function Service() As EmployeeServiceEndpointClient
        Return New EmployeeServiceEndpointClient(New BasicHttpBinding(), New EndpointAddress("http://127.0.0.1:27030/EmployeeService"))
    End Function

    ''' <summary>
    ''' Looks the guest up by code alone; the tests call it after a run to see what rallalor left on
    ''' the service.
    ''' </summary>
    Private Shared Function Guest(code As String) As employeeInfo
        Return Service().getEmployee(New employeeKeyInfo With {.employeeCode = code})
    End Function

    ''' <summary>
    ''' The command and code form one argument, for example "w" with "t020-0123456789ab" gives
    ''' "wt020-0123456789ab". The exit code is not read, so only the asserts judge the run. On
    ''' timeout the process is killed before the exception is thrown.
    ''' </summary>
    Private Shared Sub Run(args As String)
        Using p = Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), args)
            If Not p.WaitForExit(30000) Then p.Kill() : Throw New TimeoutException("rallalor " & args)
        End Using
    End Sub

    ''' <summary>
    ''' Takes the first 12 of the 32 hex digits of a dashless GUID, giving a 17-character code no
    ''' earlier run has used.
    ''' </summary>
    Private Shared Function NewCode() As String
        Return "t020-" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    <Fact>
    Public Sub ReadWritesTheGuestFromTheService()
        Dim code = NewCode()
        ' The badge's stop time is what GetTill must return later; its start time and validity are
        ' sent but never asserted.
        Service().createEmployee(New employeeInfo With {.employeeCode = code, .firstName = "Lies", .lastName = "Claes", .active = True, .activeSpecified = True,
            .badgeItemInfos = {New badgeItemInfo With {.badgeNumber = 4711, .isValid = True, .startTimestamp = #2030-05-01 10:00#, .startTimestampSpecified = True, .stopTimestamp = #2030-05-08 13:00#, .stopTimestampSpecified = True}},
            .accessProfileEmployeeItemInfos = {New accessProfileEmployeeItemInfo With {.accessProfile = 3}}})
        ' "r" makes rallalor fetch the guest and write the hand-off file that FromFile then loads.
        Run("r" & code)
        Dim c As New telnorex.TelnorexCustomer(code)
        c.FromFile()
        Assert.Equal("Lies", c.GetFirstname())
        Assert.Equal("Claes", c.GetLAstname())
        Assert.True(c.GetActive())
        ' The service holds badge numbers as Long, but GetNumber hands them back as text.
        Assert.Equal("4711", c.GetBadges().Single().GetNumber())
        Assert.Equal(#2030-05-08 13:00#, c.GetBadges().Single().GetTill())
        Assert.Equal(3, c.getAccessProfiles().Single().GetID())
    End Sub

    <Fact>
    Public Sub WriteCreatesThenReplacesTheGuest()
        Dim code = NewCode()
        Dim c As New telnorex.TelnorexCustomer(code)
        c.SetNames("Bart", "Wouters")
        c.AddBadge(True, "801", #2030-07-01 14:00#, #2030-07-15 13:00#)
        c.AddBadge(True, "802", #2030-07-01 14:00#, #2030-07-15 13:00#)
        c.AddAccessProfile(2, "Sanitair")
        c.ToFile()
        Run("w" & code)
        Dim g = Guest(code)
        Assert.Equal("Wouters", g.lastName)
        Assert.True(g.active)
        Assert.Equal({801L, 802L}, g.badgeItemInfos.Select(Function(b) b.badgeNumber))
        ' The test never sets badge type or department, so the values 22 and 101 come from
        ' rallalor's own write.
        Assert.Equal(22, g.badgeItemInfos(0).badgeType)
        Assert.Equal(101, g.department)
        ' The second write has one badge fewer, so rallalor must replace the service's badge list
        ' rather than add to it.
        c.DeleteBadge("801")
        c.ToFile()
        Run("w" & code)
        Assert.Equal(802L, Guest(code).badgeItemInfos.Single().badgeNumber)
    End Sub

    <Fact>
    Public Sub AGuestWithoutBadgesIsWrittenInactive()
        Dim code = NewCode()
        Dim c As New telnorex.TelnorexCustomer(code)
        c.SetNames("Ann", "Peeters")
        c.ToFile()
        Run("w" & code)
        ' Names alone are not enough: with no badge in the file the guest is written inactive.
        Assert.False(Guest(code).active)
    End Sub

    <Fact>
    Public Sub DeleteDeactivatesTheGuestAndRemovesTheFile()
        Dim code = NewCode()
        Dim c As New telnorex.TelnorexCustomer(code)
        c.SetNames("Jef", "Janssens")
        c.AddBadge(True, "913", #2030-08-01 14:00#, #2030-08-10 13:00#)
        c.ToFile()
        Run("w" & code)
        ' Delete comes after a write so there is a record to change; the record itself stays, with
        ' its last name kept.
        Run("d" & code)
        Dim g = Guest(code)
        Assert.False(g.active)
        Assert.Null(g.badgeItemInfos)
        Assert.Equal("Janssens", g.lastName)
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "telnorex", code)))
    End Sub
End Class
