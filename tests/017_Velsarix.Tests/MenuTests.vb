Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Public Class MenuTests
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
        Answers.Clear()
    End Sub

    Private Shared Function Under(menu As ToolStripItem) As IEnumerable(Of String)
        Dim d = TryCast(menu, ToolStripDropDownItem)
        If d Is Nothing Then Return {menu.Name}
        Return {menu.Name}.Concat(d.DropDownItems.Cast(Of ToolStripItem).SelectMany(Function(i) Under(i)))
    End Function

    ' Each item (its name without "ToolStripMenuItem") under the menu opens its screen in the window.
    <Theory>
    <InlineData("FileMenu", "ConverterenDatabase")>
    <InlineData("EditMenu", "ImportMail EmailVersturen ProductToevoegenAanReservering VerstuurSMS")>
    <InlineData("GegevensToolStripMenuItem", "Grondplan Planning Presyslicenties Reservatie Klanten btInvoice Rekening OnderhoudObjecten Agenda GDPRRegistraties ValvaDexDashboard")>
    <InlineData("ExtraToolStripMenuItem", "EnergieToolStripMenuItem1 DocumentOpstellenTussen2Partijen ListReserveringen Aankomers Vertrekkers AankomersVertrekkers INUIT ObjectOverzicht OverzichtToolStripMenuItem3 UITIN GewijizigdeReserveringen VrijePeriodes TellenVanPersonen Touroperators ContractenVernieuwen VoorschottenVorigJaarOpBerekeningPlaatsen Poetslijst Ontbijten OpenstaandeRapportenToolStripMenuItem1 OverzichtRapporten SleutelskaartenToolStripMenuItem1 Transactions Meldingen Klantenlisting LijstVerzekeringenaktieveReserveringen Documenten FactuurLijsten FactuurOverzicht DebetCredit DebetCreditPerKlant OverzichtPerRekening AnalytischOverzicht OpenstaandeKlanten OverzichtFacturenGedetailleerd TotalenPerRekening TotalenPerGroep OverzichtRekeningen OerzichtBetaalmethodes BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1 OverzichtBetalingen Kascontrole UitsplitsingBetalingenfacturatiereceptiehoreacawinkel OntvangenEmail VerzondenEmail Registraties Overzicht")>
    <InlineData("StatistiekToolStripMenuItem", "KlantenToolStripMenuItem3 Facturatie ProductenToolStripMenuItem1 ReserveringenToolStripMenuItem1 ReserveringenPerProduct TouroperatorsToolStripMenuItem1 Bezetting NIS PostcodesToolStripMenuItem1 LandenToolStripMenuItem1 OpbrengstPerObject OmzetPerMaandVolgensReserveringen OmzetPerKwartaalVolgensReserveringen OmzetPerDagVolgensReserveringen ProductOmzerPerMaandVolgensReserveringen")>
    <InlineData("ToolsMenu", "ImporterenBetalingenFortis ImporterenBetalingenIsabel OverzichtToolStripMenuItem2 OverzichtGeëxporteerdeFacturen ImporterenKlanten")>
    <InlineData("OnderhoudToolStripMenuItem", "DatabaseAdministratie Querys DetecteerEnVervangDubbeleKlanten InternetModuleAANUIT GDPR")>
    <InlineData("CassysToolStripMenuItem", "OverzichtProducten")>
    <InlineData("WinkelToolStripMenuItem", "OverzichtProductenToolStripMenuItem1")>
    <InlineData("mnuSetup", "SSHTunnelBeveiliging AlgemeneInstellingen OndernemingsGegevens Gebruikers Grondplannen Secties Objecten Factuur TicketPrinter Tarieven Energie ValvaDexEnergieKoppelingen Producten Landen Labels Logementsfiche NummerplaatHerkenning TijdsregistratieVanPersonen")>
    <InlineData("ToegangscontroleToolStripMenuItem", "SlagbomenOpenensluiten SlagboomAltijdOpendicht Events Parameters NieuwKaartenToevoegen KaartenLoskoppelen")>
    <InlineData("HelpMenu", "mnuLicentie mnuconnections InternetBrowser SupportAanvraagRegistreren")>
    Public Sub MenuItemsOpenTheirScreens(menu As String, items As String)
        Dim names = UI(Function() Under(CType(M(Main, menu), ToolStripItem)).ToList())
        Dim failed As New List(Of String)
        For Each item In items.Split(" "c)
            Dim name = If(names.Contains(item & "ToolStripMenuItem"), item & "ToolStripMenuItem", item)
            Assert.Contains(name, names)
            CloseChildren()
            Answers.Clear()
            Click(name)
            If Not Children().Any() Then failed.Add(name & ": no screen")
            failed.AddRange(Answers.Seen.Where(Function(s) s.StartsWith("Fout!")).Take(1).Select(Function(s) name & ": " & s))
        Next
        Assert.Empty(failed)
    End Sub

    <Theory>
    <InlineData("btSHCustomer", "ZenneRo.frmCustomer")>
    <InlineData("btshInvoice", "ZenneRo.frmInvoice")>
    <InlineData("btSHReservation", "ZenneRo.frmReservation")>
    <InlineData("btSHINOUT", "ZenneRo.frmInOut")>
    <InlineData("btWarningMessage", "Velsarix.frmWarningReport")>
    <InlineData("btChat", "Velsarix.frmChat")>
    <InlineData("btReleasecards", "Telnorex.frmReleaseCards")>
    <InlineData("btStatusMessages", "Velsarix.frmStatusMessages")>
    Public Sub ToolbarButtonsOpenTheirScreens(button As String, form As String)
        Click(button)
        Assert.Contains(form, Children().Select(Function(c) c.GetType().FullName))
    End Sub
End Class
