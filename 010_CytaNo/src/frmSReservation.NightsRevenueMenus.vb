' Wires chart-statistic menu items and a week picker on the reservation form. Each statistic
' handler only forwards a fixed period and statistic kind to getStatistic, together with a title,
' a False flag and two empty strings, so a new menu entry needs one more such call. The title
' comes from _TL with a numeric key when _ML is set, and from the inline Dutch text otherwise.
' Handlers that share a statistic kind also share the same key and fallback.
Option Explicit On
Option Infer On

Imports C1.Win.C1Chart
Imports JalveRix.My.Resources

Imports JalveRix.clGlobal
Imports JalveRix
Imports Enums

Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Internet coefficient by month and quarter, with both handlers titled through key 3142, so a
    ''' title change must be made in both places.
    ''' </summary>
    Private Sub MaandToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem21.Click
        ' IIf evaluates both of its value arguments, so _TL(3142) runs even when _ML is off.
        getStatistic(XChart.Month, TypeStatistic._InternetCoefficient, False, IIf(_ML, _TL(3142), "Coëfficient tussen internet en manuele reserveringen"), "", "")
    End Sub

    Private Sub KwartaalToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem21.Click
        getStatistic(XChart.quarter, TypeStatistic._InternetCoefficient, False, IIf(_ML, _TL(3142), "Coëfficient tussen internet en manuele reserveringen"), "", "")
    End Sub

    ''' <summary>
    ''' Total reservation revenue at week, month and quarter granularity, all titled through key
    ''' 3141.
    ''' </summary>
    Private Sub WeekToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem22.Click
        getStatistic(XChart.Week, TypeStatistic._TotalAllReservation, False, IIf(_ML, _TL(3141), "Totale opbrengst reserveringen"), "", "")
    End Sub
    Private Sub MaandToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem22.Click
        getStatistic(XChart.Month, TypeStatistic._TotalAllReservation, False, IIf(_ML, _TL(3141), "Totale opbrengst reserveringen"), "", "")
    End Sub
    Private Sub KwartaalToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem22.Click
        getStatistic(XChart.quarter, TypeStatistic._TotalAllReservation, False, IIf(_ML, _TL(3141), "Totale opbrengst reserveringen"), "", "")
    End Sub
    ''' <summary>
    ''' Night counts, where the three handlers differ only in the XChart period passed first.
    ''' </summary>
    Private Sub WeekToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem23.Click
        getStatistic(XChart.Week, TypeStatistic._CountNights, False, IIf(_ML, _TL(3140), "Aantal overnachtingen"), "", "")


    End Sub
    Private Sub MaandToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem23.Click
        getStatistic(XChart.Month, TypeStatistic._CountNights, False, IIf(_ML, _TL(3140), "Aantal overnachtingen"), "", "")


    End Sub
    Private Sub JaarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JaarToolStripMenuItem1.Click
        getStatistic(XChart.quarter, TypeStatistic._CountNights, False, IIf(_ML, _TL(3140), "Aantal overnachtingen"), "", "")


    End Sub
    ''' <summary>
    ''' Nights multiplied by persons, keyed 3207, again for week, month and quarter.
    ''' </summary>
    Private Sub WeekToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem24.Click
        getStatistic(XChart.Week, TypeStatistic._CountNightPersons, False, IIf(_ML, _TL(3207), "Aantal overnachtingen * personen"), "", "")


    End Sub
    Private Sub MaandToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem24.Click
        getStatistic(XChart.Month, TypeStatistic._CountNightPersons, False, IIf(_ML, _TL(3207), "Aantal overnachtingen * personen"), "", "")


    End Sub
    Private Sub KwartaalToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem23.Click
        getStatistic(XChart.quarter, TypeStatistic._CountNightPersons, False, IIf(_ML, _TL(3207), "Aantal overnachtingen * personen"), "", "")


    End Sub

    Private Sub AantalReserveringenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AantalReserveringenToolStripMenuItem.Click

    End Sub


    ''' <summary>
    ''' Lets the user pick a week for cbWeek through cm.SelectFromList and copies the choice into
    ''' both txtWeek and cbWeek.
    ''' </summary>
    Private Sub btWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWeek.Click
        ' The ?. operator yields Nothing instead of throwing when no item comes back, so the check
        ' below leaves both controls unchanged.
        Dim week As String = cm.SelectFromList(cbWeek)?.ToString
        If Not IsNothing(week) Then
            txtWeek.Text = week
            ' Selecting the same string keeps the combo box in step with the text box.
            cbWeek.SelectedItem = week
        End If
    End Sub

    Private Sub AantalPersonenLeeftijdsgroepXYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Click

    End Sub
End Class
