Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class ScreenTests
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
    End Sub

    <Fact>
    Public Sub FloorPlanColoursObjectsByReservationAndOpensOne()
        Dim r = Reservation("Vloer", ResStatus.Definitief, -1, 3, Objs(0))
        Click("GrondplanToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmLayout).Single()
        UI(Sub() f.cbLayouts.SelectedItem = f.cbLayouts.Items.Cast(Of clsLibrary.cllayout).First(Function(l) l.GetID = Layout))
        Dim label = Function(i As Integer) UI(Function() f.PictureBox1.Controls("lblobject" & Objs(i)))
        Assert.Equal("V0", UI(Function() label(0).Text))
        Assert.Equal(Color.Orange.ToArgb, UI(Function() label(0).BackColor.ToArgb))
        Assert.Equal(Color.White.ToArgb, UI(Function() label(1).BackColor.ToArgb))
        Run(f, "Objecthandler_MouseDown", label(0), New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        Click("ReserveringOpenenToolStripMenuItem", f)
        Assert.Contains(Children().OfType(Of ZenneRo.frmReservation), Function(x) x.cReservationid = r)
    End Sub

    <Fact>
    Public Sub PlanningShowsASectionAndMovesAReservation()
        Dim r = Reservation("Planning", ResStatus.Aangekomen, 0, 2, Objs(1))
        Click("PlanningToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmPlanning).Single()
        UI(Sub() f.cbSections.SelectedItem = f.cbSections.Items.Cast(Of clsLibrary.lstItem).First(Function(s) s.GetID = Section))
        Dim ids = CType(M(f, "vlObjectID"), Array)
        Dim row = Function(o As Long) Enumerable.Range(0, ids.Length).First(Function(i) CLng(ids.GetValue(i)) = o)
        Dim col = UI(Function() Enumerable.Range(1, f.vsPlanning.Cols.Count - 1).First(Function(c) TypeOf f.vsPlanning(row(Objs(1)), c) Is Velsarix.clLibrary.OBJRES))
        Assert.Equal(r, UI(Function() CType(f.vsPlanning(row(Objs(1)), col), Velsarix.clLibrary.OBJRES).GetReservationid))
        Assert.Equal("Planning Test", UI(Function() f.vsPlanning.GetDataDisplay(row(Objs(1)), col)))
        Click("ReserveringVerplaatsenToolStripMenuItem", f)
        For Each target In {row(Objs(1)), row(Objs(2))}   ' the reservation, then the free object's row
            UI(Sub() f.vsPlanning.Select(target, col))
            Run(f, "vsPlanning_Click", f.vsPlanning, EventArgs.Empty)
        Next
        Assert.Equal(CLng(Objs(2)), CLng(Scalar("select group_concat(fldobjectid) from tblreservationobjects where fldreservationid = " & r)))
    End Sub

    <Fact>
    Public Sub MessageBoardListsReservationsToCheck()
        Dim r = Reservation("Bord", ResStatus.Definitief, -5, -1)
        Dim was = UI(Function() CType(M(Main, "MBR2"), ToolStripMenuItem).Checked)
        If Not was Then Click("MBR2")
        Assert.True(Global.Velsarix.My.MySettings.Default.MBR2)
        Click("btCloseMessage1")
        Click("btSHMessageBoard")
        Assert.True(UI(Function() Main.pnMessage.Visible))
        Dim item = UI(Function() Main.lstReservationToCheck.Items.Cast(Of Velsarix.frmMain.ResItem).Single(Function(x) x.Reservationid = r))
        Assert.Equal("Bord Test", item._Name)
        If Not was Then Click("MBR2") ' the user's choice back
    End Sub
End Class
