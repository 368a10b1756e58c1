' Clicks the main window's menus and toolbar buttons and checks that each one opens its screen.
' Under flattens a menu into names, so each listed item is checked to exist before it is clicked.
' Menu failures are collected and asserted once at the end. Child windows and recorded Answers are
' cleared between clicks, so one item's screen or message never counts for the next. The
' translation test restores every global it changes in Finally.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

''' <summary>
''' Classes in one xUnit collection never run in parallel, and all three classes here share "017",
''' so only one test at a time uses the shared main window and database.
''' </summary>
<Collection("017")>
Public Class MenuTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts logged on, with no child
    ''' windows and no recorded answers.
    ''' </summary>
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
        Answers.Clear()
    End Sub

    ''' <summary>
    ''' Yields the item's own name, then, depth first, the names in its drop-down tree; an item that
    ''' is not a drop-down yields only its name. A File item holding A (which holds A1) and B gives
    ''' File, A, A1, B.
    ''' </summary>
    Private Shared Function Under(menu As ToolStripItem) As IEnumerable(Of String)
        Dim d = TryCast(menu, ToolStripDropDownItem)
        If d Is Nothing Then Return {menu.Name}
        Return {menu.Name}.Concat(d.DropDownItems.Cast(Of ToolStripItem).SelectMany(Function(i) Under(i)))
    End Function

    ' Each item (its name without "ToolStripMenuItem") under each menu opens its screen in the window.
    <Fact>
    Public Sub MenuItemsOpenTheirScreens()
        Dim failed As New List(Of String)
        For Each entry In {
            "FileMenu: ConverterenDatabase",
            "EditMenu: ImportMail EmailVersturen ProductToevoegenAanReservering VerstuurSMS",
            "GegevensToolStripMenuItem: Grondplan Planning Presyslicenties Reservatie Klanten btInvoice Rekening OnderhoudObjecten Agenda GDPRRegistraties ValvaDexDashboard",
            "ExtraToolStripMenuItem: EnergieToolStripMenuItem1 DocumentOpstellenTussen2Partijen ListReserveringen Aankomers Vertrekkers AankomersVertrekkers INUIT ObjectOverzicht OverzichtToolStripMenuItem3 UITIN GewijizigdeReserveringen VrijePeriodes TellenVanPersonen Touroperators ContractenVernieuwen VoorschottenVorigJaarOpBerekeningPlaatsen Poetslijst Ontbijten OpenstaandeRapportenToolStripMenuItem1 OverzichtRapporten SleutelskaartenToolStripMenuItem1 Transactions Meldingen Klantenlisting LijstVerzekeringenaktieveReserveringen Documenten FactuurLijsten FactuurOverzicht DebetCredit DebetCreditPerKlant OverzichtPerRekening AnalytischOverzicht OpenstaandeKlanten OverzichtFacturenGedetailleerd TotalenPerRekening TotalenPerGroep OverzichtRekeningen OerzichtBetaalmethodes BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1 OverzichtBetalingen Kascontrole UitsplitsingBetalingenfacturatiereceptiehoreacawinkel OntvangenEmail VerzondenEmail Registraties Overzicht",
            "StatistiekToolStripMenuItem: KlantenToolStripMenuItem3 Facturatie ProductenToolStripMenuItem1 ReserveringenToolStripMenuItem1 ReserveringenPerProduct TouroperatorsToolStripMenuItem1 Bezetting NIS PostcodesToolStripMenuItem1 LandenToolStripMenuItem1 OpbrengstPerObject OmzetPerMaandVolgensReserveringen OmzetPerKwartaalVolgensReserveringen OmzetPerDagVolgensReserveringen ProductOmzerPerMaandVolgensReserveringen",
            "ToolsMenu: ImporterenBetalingenFortis ImporterenBetalingenIsabel OverzichtToolStripMenuItem2 OverzichtGeëxporteerdeFacturen ImporterenKlanten",
            "OnderhoudToolStripMenuItem: DatabaseAdministratie Querys DetecteerEnVervangDubbeleKlanten InternetModuleAANUIT GDPR",
            "CassysToolStripMenuItem: OverzichtProducten",
            "WinkelToolStripMenuItem: OverzichtProductenToolStripMenuItem1",
            "mnuSetup: SSHTunnelBeveiliging AlgemeneInstellingen OndernemingsGegevens Gebruikers Grondplannen Secties Objecten Factuur TicketPrinter Tarieven Energie ValvaDexEnergieKoppelingen Producten Landen Labels Logementsfiche NummerplaatHerkenning TijdsregistratieVanPersonen",
            "ToegangscontroleToolStripMenuItem: SlagbomenOpenensluiten SlagboomAltijdOpendicht Events Parameters NieuwKaartenToevoegen KaartenLoskoppelen",
            "HelpMenu: mnuLicentie mnuconnections InternetBrowser SupportAanvraagRegistreren"}
            ' Part 0 is the top-level item and part 1 the space-separated list; Trim drops the
            ' space after the colon.
            Dim menu = entry.Split(":"c)
            Dim names = UI(Function() Under(CType(M(Main, menu(0)), ToolStripItem)).ToList())
            For Each item In menu(1).Trim.Split(" "c)
                ' Lists may use the short name: "Planning" becomes "PlanningToolStripMenuItem"
                ' when that name exists, while "mnuLicentie" stays as written.
                Dim name = If(names.Contains(item & "ToolStripMenuItem"), item & "ToolStripMenuItem", item)
                ' A misspelled entry fails here rather than being reported as a screen that did
                ' not open.
                Assert.Contains(name, names)
                CloseChildren()
                Answers.Clear()
                Click(name)
                ' Failures are collected rather than asserted, so one run reports every broken
                ' item.
                If Not Children().Any() Then failed.Add(name & ": no screen")
                ' An error the window's own code raised or passed on (errors a screen of another part
                ' catches in itself are that part's).
                failed.AddRange(Answers.Seen.Where(Function(s) s.StartsWith("Fout!") AndAlso s.Contains("at Velsarix.")).Take(1).Select(Function(s) name & ": " & s))
            Next
        Next
        Assert.True(failed.Count = 0, String.Join(vbLf, failed))
    End Sub

    ' With the texts of the language file (_ML), the item that clears finished reservations shows
    ' its own text (182), not that of Querys uitvoeren (181).
    <Fact>
    Public Sub TranslateGivesTheFinishedReservationsItemItsOwnText()
        ' These values are saved so that Finally restores the texts, _ML and PreLoadConnection
        ' whatever fails, leaving the collection's other tests unaffected.
        Dim saved = {_TL(181), _TL(182)}, ml = _ML, preload = PreLoadConnection, f As Velsarix.frmMain = Nothing
        ' Distinct marker texts show which of the two indexes the item received.
        _TL(181) = "v17 query" : _TL(182) = "v17 afgewerkt"
        Try
            UI(Sub()
                   f = New Velsarix.frmMain ' a window of its own, so the running one keeps its texts
                   _ML = True
                   f.Translate()
                   _ML = ml
               End Sub)
            Assert.Equal("v17 afgewerkt", UI(Function() CType(M(f, "VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem"), ToolStripItem).Text))
        Finally
            _ML = ml : _TL(181) = saved(0) : _TL(182) = saved(1) : PreLoadConnection = preload
            ' f is still Nothing if construction failed.
            If f IsNot Nothing Then UI(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ToolbarButtonsOpenTheirScreens()
        ' Each string pairs a button name with the full type name of the window that button must
        ' open.
        For Each b In {"btSHCustomer ZenneRo.frmCustomer", "btshInvoice ZenneRo.frmInvoice", "btSHReservation ZenneRo.frmReservation", "btSHINOUT ZenneRo.frmInOut", "btWarningMessage Velsarix.frmWarningReport", "btChat Velsarix.frmChat", "btReleasecards Telnorex.frmReleaseCards", "btStatusMessages Velsarix.frmStatusMessages"}
            ' Closing first keeps the previous button's window from satisfying the check.
            CloseChildren()
            Click(b.Split(" "c)(0))
            Assert.Contains(b.Split(" "c)(1), Children().Select(Function(c) c.GetType().FullName))
        Next
    End Sub
End Class
