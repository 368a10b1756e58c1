' Routes each statistics menu entry on the reservation form to the shared chart routine
' getStatistic, so every handler is just a fixed set of arguments. Each call names the time axis
' (week, month or quarter), the measured quantity from Enums.TypeStatistic, and whether the
' cumulative form is wanted. It also passes the chart title and two further arguments, which are
' empty strings except in the age-group entries. The title comes from _TL with a numeric key when
' _ML is set, and from the Dutch literal otherwise. The age-group handlers first call
' procedures.GetAges and draw the chart only when it returns True; they are the only handlers that
' catch exceptions, which they hand to mysql.Errorhandler. No state is kept here between clicks,
' so every click is independent of the ones before it.
Imports JalveRix.clPublic
Imports JalveRix.clConst
Imports JalveRix.clGlobal
Imports JalveRix.clRecordset
Imports JalveRix.clImage
Imports JalveRix.clColors
Imports JalveRix.clImageList
Imports JalveRix.clComboBox
Imports JalveRix.clTreeView
Imports JalveRix.clListView
Imports JalveRix.clWindows
Imports JalveRix
Imports CytaNo.Enums

Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

#Region "Menu"
    ''' <summary>
    ''' Week-axis count of reservations, not cumulative. Handlers come in Week/Maand/Kwartaal
    ''' triples that differ only in the XChart value. A change to one statistic's title key, literal
    ''' or flags must be copied to all three members of its triple, or the period views will
    ''' disagree.
    ''' </summary>
    Private Sub WeekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem.Click
        ' IIf is an ordinary function, not a short-circuit operator. Both _TL(3162) and the
        ' literal are evaluated on every click whatever _ML holds, and the chosen value is
        ' returned typed as Object.
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Reservations, False, IIf(_ML, _TL(3162), "Aantal reserveringen"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis member of the reservation-count triple; the statistic, flag and title match the
    ''' week handler above.
    ''' </summary>
    Private Sub MaandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Reservations, False, IIf(_ML, _TL(3162), "Aantal reserveringen"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis member of the triple. The enum member is spelled quarter with a lowercase q,
    ''' unlike Week and Month, so copy the spelling exactly when adding handlers.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Reservations, False, IIf(_ML, _TL(3162), "Aantal reserveringen"), "", "")
    End Sub

    ''' <summary>
    ''' Same _Reservations statistic with the cumulative flag set to True. It uses a separate _TL
    ''' key whose fallback carries the "(Cumulatief)" suffix, so the title changes together with the
    ''' flag.
    ''' </summary>
    Private Sub WeekToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem1.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Reservations, True, IIf(_ML, _TL(3163), "Aantal reserveringen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis member of the cumulative reservation triple; only the XChart value differs from
    ''' the handler above.
    ''' </summary>
    Private Sub MaandToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem1.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Reservations, True, IIf(_ML, _TL(3163), "Aantal reserveringen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis member of the cumulative reservation triple.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem1.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Reservations, True, IIf(_ML, _TL(3163), "Aantal reserveringen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' The numeric suffix on a handler name does not encode the statistic. Read the TypeStatistic
    ''' argument to see what a handler draws: this triple uses _Input with the non-cumulative title
    ''' key.
    ''' </summary>
    Private Sub WeekToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem2.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Input, False, IIf(_ML, _TL(3161), "Aantal boekingen"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _Input count, non-cumulative.
    ''' </summary>
    Private Sub MaandToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem2.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Input, False, IIf(_ML, _TL(3161), "Aantal boekingen"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _Input count, non-cumulative.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem2.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Input, False, IIf(_ML, _TL(3161), "Aantal boekingen"), "", "")
    End Sub

    ''' <summary>
    ''' Cumulative _Input triple. Its title key differs from the non-cumulative _Input triple just
    ''' as the reservation pair above does, so flag and title stay matched.
    ''' </summary>
    Private Sub WeekToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem3.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Input, True, IIf(_ML, _TL(3160), "Aantal boekingen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis cumulative _Input.
    ''' </summary>
    Private Sub MaandToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem3.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Input, True, IIf(_ML, _TL(3160), "Aantal boekingen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis cumulative _Input.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem3.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Input, True, IIf(_ML, _TL(3160), "Aantal boekingen (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' _Persons triple. From here on the statistics are offered only with the cumulative flag
    ''' False, except _Internet and _Manual further down.
    ''' </summary>
    Private Sub WeekToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Persons, False, IIf(_ML, _TL(3159), "Aantal personen"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _Persons.
    ''' </summary>
    Private Sub MaandToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Persons, False, IIf(_ML, _TL(3159), "Aantal personen"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _Persons.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem4.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Persons, False, IIf(_ML, _TL(3159), "Aantal personen"), "", "")
    End Sub

    ''' <summary>
    ''' _AverageDuration triple. It is an averaged figure, so it is requested only in the
    ''' non-cumulative form.
    ''' </summary>
    Private Sub WeekToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageDuration, False, IIf(_ML, _TL(3158), "Gemiddelde verblijfsduur"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AverageDuration.
    ''' </summary>
    Private Sub MaandToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageDuration, False, IIf(_ML, _TL(3158), "Gemiddelde verblijfsduur"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AverageDuration.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem5.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageDuration, False, IIf(_ML, _TL(3158), "Gemiddelde verblijfsduur"), "", "")
    End Sub

    ''' <summary>
    ''' _AverageInput triple, non-cumulative, with its own title key.
    ''' </summary>
    Private Sub WeekToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem6.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageInput, False, IIf(_ML, _TL(3157), "Gemiddelde boekings periode"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AverageInput.
    ''' </summary>
    Private Sub MaandToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem6.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageInput, False, IIf(_ML, _TL(3157), "Gemiddelde boekings periode"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AverageInput.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem6.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageInput, False, IIf(_ML, _TL(3157), "Gemiddelde boekings periode"), "", "")
    End Sub

    ''' <summary>
    ''' _UsedObjects triple, non-cumulative.
    ''' </summary>
    Private Sub WeekToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem7.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._UsedObjects, False, IIf(_ML, _TL(3156), "Objecten per nacht"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _UsedObjects.
    ''' </summary>
    Private Sub MaandToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem7.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._UsedObjects, False, IIf(_ML, _TL(3156), "Objecten per nacht"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _UsedObjects.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem7.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._UsedObjects, False, IIf(_ML, _TL(3156), "Objecten per nacht"), "", "")
    End Sub

    ''' <summary>
    ''' _AveragePerReservation triple, non-cumulative.
    ''' </summary>
    Private Sub WeekToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem8.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AveragePerReservation, False, IIf(_ML, _TL(3155), "Gemiddelde opbrengst per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AveragePerReservation.
    ''' </summary>
    Private Sub MaandToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem8.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AveragePerReservation, False, IIf(_ML, _TL(3155), "Gemiddelde opbrengst per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AveragePerReservation.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem8.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AveragePerReservation, False, IIf(_ML, _TL(3155), "Gemiddelde opbrengst per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' _QTYArrDep triple, non-cumulative. The fallback title names arrivals plus departures as one
    ''' figure.
    ''' </summary>
    Private Sub WeekToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem9.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._QTYArrDep, False, IIf(_ML, _TL(3154), "Aantal aankomers + vertrekkers"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _QTYArrDep.
    ''' </summary>
    Private Sub MaandToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem9.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._QTYArrDep, False, IIf(_ML, _TL(3154), "Aantal aankomers + vertrekkers"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _QTYArrDep.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem9.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._QTYArrDep, False, IIf(_ML, _TL(3154), "Aantal aankomers + vertrekkers"), "", "")
    End Sub

    ''' <summary>
    ''' _NewCustomer triple, non-cumulative.
    ''' </summary>
    Private Sub WeekToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem10.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._NewCustomer, False, IIf(_ML, _TL(3153), "Nieuwe klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _NewCustomer.
    ''' </summary>
    Private Sub MaandToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem10.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._NewCustomer, False, IIf(_ML, _TL(3153), "Nieuwe klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _NewCustomer.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem10.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._NewCustomer, False, IIf(_ML, _TL(3153), "Nieuwe klanten"), "", "")
    End Sub

    ''' <summary>
    ''' _OldCustomer triple, non-cumulative.
    ''' </summary>
    Private Sub WeekToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem11.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._OldCustomer, False, IIf(_ML, _TL(3152), "Terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _OldCustomer.
    ''' </summary>
    Private Sub MaandToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem11.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._OldCustomer, False, IIf(_ML, _TL(3152), "Terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _OldCustomer.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem11.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._OldCustomer, False, IIf(_ML, _TL(3152), "Terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' _CustomerCoeffient triple. The enum member is spelled Coeffient as it stands, so use that
    ''' exact name when referring to it.
    ''' </summary>
    Private Sub WeekToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem12.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._CustomerCoeffient, False, IIf(_ML, _TL(3151), "Coëfficient tussen nieuwe en terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _CustomerCoeffient.
    ''' </summary>
    Private Sub MaandToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem12.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._CustomerCoeffient, False, IIf(_ML, _TL(3151), "Coëfficient tussen nieuwe en terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _CustomerCoeffient.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem12.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._CustomerCoeffient, False, IIf(_ML, _TL(3151), "Coëfficient tussen nieuwe en terugkerende klanten"), "", "")
    End Sub

    ''' <summary>
    ''' _AverageAge triple, non-cumulative.
    ''' </summary>
    Private Sub WeekToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem13.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAge, False, IIf(_ML, _TL(3150), "Gemiddelde leeftijd klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AverageAge.
    ''' </summary>
    Private Sub MaandToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem13.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAge, False, IIf(_ML, _TL(3150), "Gemiddelde leeftijd klanten"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AverageAge.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem13.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAge, False, IIf(_ML, _TL(3150), "Gemiddelde leeftijd klanten"), "", "")
    End Sub

    ''' <summary>
    ''' _AverageAgeAll triple. Its fallback title covers customers plus persons, in contrast to the
    ''' _AverageAge triple above.
    ''' </summary>
    Private Sub WeekToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem14.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAgeAll, False, IIf(_ML, _TL(3149), "Gemiddelde leeftijd klanten + personen"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AverageAgeAll.
    ''' </summary>
    Private Sub MaandToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem14.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAgeAll, False, IIf(_ML, _TL(3149), "Gemiddelde leeftijd klanten + personen"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AverageAgeAll.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem14.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAgeAll, False, IIf(_ML, _TL(3149), "Gemiddelde leeftijd klanten + personen"), "", "")
    End Sub

    ''' <summary>
    ''' Age-group chart on the week axis. Unlike the handlers above, it needs two extra values
    ''' obtained from procedures.GetAges before the chart can be drawn, and it wraps that work in
    ''' Try so a failure is reported instead of escaping the click event.
    ''' </summary>
    Private Sub WeekToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem15.Click
        Try
            ' fr and t start at 0 and 4. These are the values handed to GetAges, and whatever the
            ' variables hold after that call is what reaches getStatistic.
            Dim fr As Integer = 0
            Dim t As Integer = 4
            ' The chart is drawn only when GetAges returns True. On False the click ends silently
            ' with no chart and no message from this handler.
            If procedures.GetAges(fr, t) Then
                ' Here fr and t are passed as Integers in the two slots where every other handler
                ' passes "". getStatistic therefore receives either empty strings or numbers in
                ' those positions, depending on the statistic.
                getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AgeGroup, False, IIf(_ML, _TL(3148), "Aantal personen leeftijdsgroep "), fr, t)
            End If
        Catch ex As Exception
            ' Any exception from GetAges or getStatistic ends up here. The message and the full
            ' ex.ToString text are passed to mysql.Errorhandler, so the handler returns normally
            ' after reporting.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Month-axis age-group chart. It follows the same GetAges gate and error path as the week
    ''' handler, with the same 0 and 4 starting values.
    ''' </summary>
    Private Sub MaandToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem15.Click
        Try
            Dim fr As Integer = 0
            Dim t As Integer = 4
            ' As in the week handler, a False result leaves the form unchanged.
            If procedures.GetAges(fr, t) Then
                getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AgeGroup, False, IIf(_ML, _TL(3148), "Aantal personen leeftijdsgroep "), fr, t)
            End If
        Catch ex As Exception
            ' Same reporting call as the week age-group handler; keep the three copies in step if
            ' the arguments change.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Quarter-axis age-group chart, identical to the two above apart from the XChart value.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem15.Click
        Try
            Dim fr As Integer = 0
            Dim t As Integer = 4
            ' Same GetAges gate; fr and t flow into getStatistic only after this call returns
            ' True.
            If procedures.GetAges(fr, t) Then
                getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AgeGroup, False, IIf(_ML, _TL(3148), "Aantal personen leeftijdsgroep "), fr, t)
            End If
        Catch ex As Exception
            ' Same error reporting as the other age-group handlers.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' _AveragePersonsPerReservation triple, non-cumulative, with no Try block like the other
    ''' simple handlers.
    ''' </summary>
    Private Sub WeekToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem16.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AveragePersonsPerReservation, False, IIf(_ML, _TL(3147), "Gemiddeld aantal personen per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _AveragePersonsPerReservation.
    ''' </summary>
    Private Sub MaandToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem16.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AveragePersonsPerReservation, False, IIf(_ML, _TL(3147), "Gemiddeld aantal personen per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _AveragePersonsPerReservation.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem16.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AveragePersonsPerReservation, False, IIf(_ML, _TL(3147), "Gemiddeld aantal personen per reservering"), "", "")
    End Sub

    ''' <summary>
    ''' _Internet triple in the non-cumulative form. It pairs with the cumulative triple below,
    ''' which uses a different title key.
    ''' </summary>
    Private Sub WeekToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem17.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Internet, False, IIf(_ML, _TL(3146), "Reserveringen via internet"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _Internet, non-cumulative.
    ''' </summary>
    Private Sub MaandToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem17.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Internet, False, IIf(_ML, _TL(3146), "Reserveringen via internet"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _Internet, non-cumulative.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem17.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Internet, False, IIf(_ML, _TL(3146), "Reserveringen via internet"), "", "")
    End Sub

    ''' <summary>
    ''' Cumulative _Internet triple. The flag is True and the title key is the one whose fallback
    ''' ends in "(Cumulatief)".
    ''' </summary>
    Private Sub WeekToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem18.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Internet, True, IIf(_ML, _TL(3145), "Reserveringen via internet (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis cumulative _Internet.
    ''' </summary>
    Private Sub MaandToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem18.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Internet, True, IIf(_ML, _TL(3145), "Reserveringen via internet (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis cumulative _Internet.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem18.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Internet, True, IIf(_ML, _TL(3145), "Reserveringen via internet (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' _Manual triple in the non-cumulative form. Like _Internet, it has a cumulative counterpart
    ''' below.
    ''' </summary>
    Private Sub WeekToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem19.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Manual, False, IIf(_ML, _TL(3144), "Reserveringen via manuele ingave"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis _Manual, non-cumulative.
    ''' </summary>
    Private Sub MaandToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem19.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Manual, False, IIf(_ML, _TL(3144), "Reserveringen via manuele ingave"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis _Manual, non-cumulative.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem19.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Manual, False, IIf(_ML, _TL(3144), "Reserveringen via manuele ingave"), "", "")
    End Sub

    ''' <summary>
    ''' Cumulative _Manual triple, with the flag set to True and the matching "(Cumulatief)" title
    ''' key.
    ''' </summary>
    Private Sub WeekToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem20.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Manual, True, IIf(_ML, _TL(3143), "Reserveringen via manuele ingave (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Month-axis cumulative _Manual.
    ''' </summary>
    Private Sub MaandToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem20.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Manual, True, IIf(_ML, _TL(3143), "Reserveringen via manuele ingave (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Quarter-axis cumulative _Manual.
    ''' </summary>
    Private Sub KwartaalToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem20.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Manual, True, IIf(_ML, _TL(3143), "Reserveringen via manuele ingave (Cumulatief)"), "", "")
    End Sub

    ''' <summary>
    ''' Week-axis _InternetCoefficient, non-cumulative. Its fallback title describes a ratio between
    ''' internet and manual reservations, the two statistics charted by the triples above.
    ''' </summary>
    Private Sub WeekToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem21.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._InternetCoefficient, False, IIf(_ML, _TL(3142), "Coëfficient tussen internet en manuele reserveringen"), "", "")
    End Sub
#End Region

End Class
