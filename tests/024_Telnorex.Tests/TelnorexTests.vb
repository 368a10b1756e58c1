' Writes a guest to the hand-off file with TelnorexCustomer and reads it back, and checks the
' guest code format.
Imports Xunit

' The hand-off file between the forms and rallalor.exe, and the guest code.
Public Class TelnorexTests
    <Fact>
    Public Sub TheGuestFileKeepsBadgesAndProfilesAndDeletesABadge()
        ' A random code keeps this guest apart from other runs.
        Dim lcode = "t024-" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim c As New Global.Telnorex.telnorex.TelnorexCustomer(lcode)
        c.SetNames("An", "Smet")
        c.SetIgnoreAntiPassBack(True)
        c.AddBadge(True, "11", #2031-01-02 14:00#, #2031-01-09 13:00#)
        c.AddBadge(False, "22", #2031-01-02 14:00#, #2031-01-09 18:00#)
        c.AddAccessProfile(4, "Zwembad")
        c.ToFile()
        Dim r As New Global.Telnorex.telnorex.TelnorexCustomer(lcode)
        r.FromFile()
        r.DeleteBadge("11")
        Assert.Equal("Smet", r.GetLAstname())
        Assert.True(r.GetIgnoreAntipassback())
        Assert.Equal("22", r.GetBadges().Single().GetNumber())
        Assert.False(r.GetBadges().Single().GetValid())
        Assert.Equal("Zwembad", r.getAccessProfiles().Single().GetDesciption())
        ' For example, customer 42 with index 5 gives the id padded to 8 digits, a dot, and the
        ' index padded to 3 digits.
        Assert.Equal("00000042.005", New Global.Telnorex.telnorex().CreateCustomerSearch(42, 5))
    End Sub

    <Fact>
    Public Sub DeleteBadgeRemovesOnlyTheSameNumber()
        Dim c As New Global.Telnorex.telnorex.TelnorexCustomer("t024-x")
        c.AddBadge(True, "12", #2031-01-02 14:00#, #2031-01-09 13:00#)
        c.AddBadge(True, "123", #2031-01-02 14:00#, #2031-01-09 13:00#)
        ' "12" is a prefix of "123"; deleting "123" must leave "12", so the match is on the whole
        ' number.
        c.DeleteBadge("123")
        Assert.Equal("12", c.GetBadges().Single().GetNumber())
    End Sub
End Class
