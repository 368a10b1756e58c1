' Switches the application to a connection configuration the user picks, and relabels the main
' form's menus, toolbar buttons and labels. OpenFile hands off to OpenDatabase, which runs a fixed
' sequence: close the current database, read the chosen .pdn file, save its folder and a
' connection summary, then log on and reopen. Translate sets each control's caption from _TL at a
' fixed index, but only when _ML is true. The WithEvents menu fields let Handles clauses in the
' partial class attach to those items. StartDalnorioEvents and SaveAsToolStripMenuItem_Click each
' just show a window or a dialog.
Imports ADODB
Imports JalveRix.clGlobal
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports ZenneRo.clGlobal
Imports JalveRix
Imports ZenneRo
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports ValdeNia.frmEditor
Imports Microsoft.Reporting.WinForms
Imports DraveZaBeheer
Imports Presys.WinForms
Imports Presys_Eid
Imports ChilkatDotNet4
Imports DormeRex

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that event handlers in the partial class can bind to these items with
    ''' Handles clauses. None of them is created or captioned by the code in this part of the class.
    ''' </summary>
    Private WithEvents ValvaDexActivatieCodeToevoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CATZwembadkaartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike its neighbours this field is a ToolStripSeparator, so it has no click handler and no
    ''' caption.
    ''' </summary>
    Private WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ImporterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FortisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents INGcodasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SleutelskaartenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NummerplaatHerkenningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Show is non-modal and returns at once. A new DalnorioEvents instance is created on every
    ''' call, so repeated calls open several windows side by side.
    ''' </summary>
    Private Sub StartDalnorioEvents()
        Dim events As New DalnorioEvents
        events.Show()
    End Sub

    ''' <summary>
    ''' Click handler for the Open menu item. The work lives in OpenDatabase so the same sequence
    ''' can be started without a menu event.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click

        OpenDatabase()


    End Sub

    ''' <summary>
    ''' Order matters here: the current database is closed before the new configuration is read, and
    ''' logon and reopening follow only after the connection summary has been written. If any step
    ''' throws, the Catch reports it and the later steps are skipped, so a failure after the close
    ''' leaves the database closed.
    ''' </summary>
    Sub OpenDatabase()
        Try
            Dim opd As New OpenFileDialog()
            Dim Photofilepath As String

            ' Reads back the folder stored under this form's name and the "LastConfigDir" key
            ' after an earlier successful pick, passing My Documents as the third argument.
            opd.InitialDirectory = CM.GetRegister(Me.Name, "LastConfigDir", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

            opd.Filter = "Presys config file|*.pdn"
            ' On Cancel the whole block is skipped and the open database stays as it was; only the
            ' Finally message still appears.
            If opd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Call Initdatabase(DatabaseAction.close)

                Photofilepath = opd.FileName
                ' Only the folder is stored, e.g. picking C:\Config\site.pdn saves C:\Config, so
                ' the next dialog opens there.
                CM.SaveRegister(Me.Name, "LastConfigDir", My.Computer.FileSystem.GetParentPath(Photofilepath))
                ' Server, Database, PWD, UID and MysqlPort are read right after this call to build
                ' the summary below, so this call has to come first.
                CM.Read_Last_Config(Photofilepath, False)
                ' WriteAllText throws when the target folder does not exist, so PRESYSFOLDER is
                ' created first.
                If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER) Then
                    My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER)
                End If

                ' The file name is appended directly, so PRESYSFOLDER has to end with a path
                ' separator for the file to land inside that folder.
                Dim FFP As String = PRESYSFOLDER & "last_presys_connection.pdn"
                ' Builds five key:value lines joined by CRLF in a fixed order: server, database,
                ' pwd, uid, port. For example, with Server set to "dbhost" the first line reads
                ' server:dbhost.
                Dim Conf As String = "server:" & Server & vbCrLf & "database:" & Database & vbCrLf & "pwd:" & PWD & vbCrLf &
                    "uid:" & UID & vbCrLf & "port:" & MysqlPort
                ' The whole text goes through CM.Encrypt as one string, and its return value is
                ' what gets written.
                Conf = CM.Encrypt(Conf)
                If My.Computer.FileSystem.FileExists(FFP) Then My.Computer.FileSystem.DeleteFile(FFP)
                ' Append is False, so afterwards the file holds only this one summary.
                My.Computer.FileSystem.WriteAllText(FFP, Conf, False)

                ' Logon comes before databaseconnected and the reopen. frmreservation is replaced
                ' only at the very end, so every successful switch leaves a fresh instance.
                UserLogon(False, Nothing, True)
                databaseconnected()
                Initdatabase(DatabaseAction.open)
                frmreservation = New frmReservation
            End If
        Catch ex As Exception
            ' Reports the exception with its full text. Nothing is rethrown, so the caller of
            ' OpenDatabase does not learn that the switch failed.
            Call mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Because this is in Finally, "ok" is shown alike after a completed switch, after a
            ' cancelled dialog and after a reported error.
            MsgBox("ok")
        End Try
    End Sub

    ''' <summary>
    ''' Without a Handles clause, this method runs only when attached with AddHandler or called
    ''' directly. The dialog starts in My Documents with a .txt filter plus an All Files option;
    ''' this method writes nothing to the chosen name.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveFileDialog1.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If saveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim fileName As String = saveFileDialog1.FileName
        End If
    End Sub


#Region "Initialise Form 4"
    ''' <summary>
    ''' Shadows hides any inherited member named Translate, so a call made through a base-typed
    ''' reference reaches the base member rather than this method.
    ''' </summary>
    Public Shadows Sub Translate()
        Try
            ' The status line is written before the _ML check, so it is logged even when no
            ' caption changes. CStr(Now) formats the time by the current culture.
            lstStatusMessages.Add(CStr(Now) & " : translate in progress ==> " & _TL(0))
            ' When _ML is false nothing below runs, and every control keeps its existing Text.
            If _ML Then
                'menu file
                FileMenu.Text = _TL(38)
                ConverterenDatabaseToolStripMenuItem.Text = _TL(39)
                OpenToolStripMenuItem.Text = _TL(40)
                AanmeldenToolStripMenuItem.Text = _TL(41)
                AfmeldenToolStripMenuItem.Text = _TL(42)
                ExitToolStripMenuItem.Text = _TL(43)
                '
                'menu Edit
                EditMenu.Text = _TL(44)
                TestToolStripMenuItem.Text = _TL(45)
                DocumentenSamenvoegenToolStripMenuItem.Text = _TL(46)
                ImportMailToolStripMenuItem.Text = _TL(47)
                EmailVersturenToolStripMenuItem.Text = _TL(48)
                KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Text = _TL(49)
                FotoViaWebcamToolStripMenuItem.Text = _TL(50)
                PrintLabelsToolStripMenuItem.Text = _TL(51)
                OpenKassaladeToolStripMenuItem.Text = _TL(52)
                ' Index 53 is skipped between the cash-drawer item and the envelope items.
                EnveloppeszonderAdresToolStripMenuItem.Text = _TL(54)
                EnveloppesmetAdresToolStripMenuItem.Text = _TL(55)
                ProductToevoegenAanReserveringToolStripMenuItem.Text = _TL(56)
                '
                'Menu view
                ViewMenu.Text = _TL(57)
                ToolBarToolStripMenuItem.Text = _TL(58)
                StatusBarToolStripMenuItem.Text = _TL(59)
                MessageBoardrechtsToolStripMenuItem.Text = _TL(60)
                MBR1.Text = _TL(61)
                MBR2.Text = _TL(62)
                MBR3.Text = _TL(63)
                MBR4.Text = _TL(64)
                MBR5.Text = _TL(65)
                MBR6.Text = _TL(66)
                MBR7.Text = _TL(67)
                MBR8.Text = _TL(68)
                ZoekenToolStripMenuItem.Text = _TL(69) ' "Zoeken"
                mnSearchcustomer.Text = _TL(70) ' "Klanten"
                mnSearchReservation.Text = _TL(71) ' "Reserveringen"
                mnSearchInvoice.Text = _TL(72) ' "Facturen"
                RekeningenToolStripMenuItem1.Text = _TL(73) ' "Rekeningen"
                SleutelToolStripMenuItem.Text = _TL(74) ' "Sleutels"
                ObjectVandaagGeboektToolStripMenuItem.Text = _TL(75) ' "Object(en) geboekt tijdens geselecteerde periode"
                ' Only the first part comes from _TL; "/dossier" is appended unchanged, so this is
                ' the one caption here with fixed extra text.
                VoicherIDToolStripMenuItem.Text = _TL(76) & "/dossier" ' "Voycher ID"
                PostcodesToolStripMenuItem.Text = _TL(77) ' "Postcodes"
                GegevensToolStripMenuItem.Text = _TL(78) ' "Gegevens"
                GrondplanToolStripMenuItem.Text = _TL(79) ' "Grondplan"
                PlanningToolStripMenuItem.Text = _TL(80) ' "Planning"
                PresyslicentiesToolStripMenuItem.Text = _TL(81) ' "PresysLicenties"
                ReservatieToolStripMenuItem.Text = _TL(82) ' "Reservatie"
                KlantenToolStripMenuItem.Text = _TL(83) ' "Klanten"
                btInvoice.Text = _TL(84) ' "Facturen"
                RekeningenToolStripMenuItem.Text = _TL(85) ' "Rekeningen"
                OnderhoudObjectenToolStripMenuItem.Text = _TL(86) ' "Onderhoud objecten"
                AgendaToolStripMenuItem.Text = _TL(87) ' "Agenda"
                ExtraToolStripMenuItem.Text = _TL(88) ' "Extra"
                EnergieToolStripMenuItem1.Text = _TL(89) ' "Energie"
                AutomatischeHandelingenToolStripMenuItem.Text = _TL(90) ' "Automatische handelingen"
                LogementsFichesPrintenToolStripMenuItem.Text = _TL(91) ' "Logements-fiches printen"
                BerekeningFactuurJaarcontractenToolStripMenuItem.Text = _TL(92) ' "Berekening Factuur Jaarcontracten"
                BerekeningFactuurSeizoensContractenToolStripMenuItem.Text = _TL(93) ' "Berekening Factuur Seizoens-/Weekendcontracten"
                BerekeningFactuurverlopenEinddatumToolStripMenuItem.Text = _TL(94) ' "Berekening Factuur (verlopen einddatum)"
                BerekeningFactuurstatusAfgewerktToolStripMenuItem.Text = _TL(95) ' "Berekening Factuur (status afgewerkt)"
                BerekeningFactuurToolStripMenuItem.Text = _TL(96) ' "Berekening Factuur"
                BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Text = _TL(97) ' "Berekening Factuur (status afgewerkt Forceer factuurdatum)"
                VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1.Text = _TL(98) ' "Verlopen Reserveringen naar status afgewerkt"
                DocumentOpstellenTussen2PartijenToolStripMenuItem.Text = _TL(99) ' "Document opstellen tussen 2 partijen"
                ReserveringenToolStripMenuItem.Text = _TL(100) ' "Reserveringen"
                ListReserveringenToolStripMenuItem.Text = _TL(101) ' "List reserveringen"
                AankomersToolStripMenuItem.Text = _TL(102) ' "Aankomers"
                VertrekkersToolStripMenuItem.Text = _TL(103) ' "Vertrekkers"
                AankomersVertrekkersToolStripMenuItem.Text = _TL(104) ' "Aankomers-Vertrekkers"
                INUITToolStripMenuItem.Text = _TL(105) ' "IN-UIT-FLOW"
                ObjectOverzichtToolStripMenuItem.Text = _TL(106) ' "Object Overzicht"
                AlotmentToolStripMenuItem.Text = _TL(107) ' "Alotment"
                VerhuurProductenToolStripMenuItem.Text = _TL(108) ' "Verhuur Producten"
                OverzichtToolStripMenuItem3.Text = _TL(109) ' "Overzicht"
                UITINToolStripMenuItem.Text = _TL(110) ' "UIT/IN"
                GewijizigdeReserveringenToolStripMenuItem.Text = _TL(111) ' "Gewijzigde Reserveringen"
                VrijePeriodesToolStripMenuItem.Text = _TL(112) ' "Vrije Periodes"
                AanwezigePesonenToolStripMenuItem.Text = _TL(113) ' "Aanwezige Personen"
                TellenVanPersonenToolStripMenuItem.Text = _TL(114) ' "Tellen Van personen"
                BedrijvenAanrekeningenToolStripMenuItem.Text = _TL(115) ' "Bedrijven & aanrekeningen"
                SpecifiekBedrijfToolStripMenuItem.Text = _TL(116) ' "Specifiek bedrijf"
                AlleBedrijvenToolStripMenuItem.Text = _TL(117) ' "Alle bedrijven"
                TouroperatorsToolStripMenuItem.Text = _TL(118) ' "Touroperators"
                ContractenVernieuwenToolStripMenuItem.Text = _TL(119) ' "Contracten vernieuwen"
                RapportenToolStripMenuItem.Text = _TL(120) ' "Rapporten"
                OpenstaandeRapportenToolStripMenuItem1.Text = _TL(121) ' "Openstaande rapporten"
                OverzichtRapportenToolStripMenuItem.Text = _TL(122) ' "Overzicht Rapporten"
                MeldingenToolStripMenuItem.Text = _TL(123) ' "Meldingen"
                KlantenlistingToolStripMenuItem.Text = _TL(124) ' "Klantenlisting"
                DocumentenToolStripMenuItem.Text = _TL(125) ' "Documenten"
                FacturenToolStripMenuItem.Text = _TL(126) ' "Facturen"
                FactuurLijstenToolStripMenuItem.Text = _TL(127) ' "Factuur lijsten"
                FactuurOverzichtToolStripMenuItem.Text = _TL(128) ' "Factuur overzicht"
                DebetCreditToolStripMenuItem.Text = _TL(129) ' "Debet/-Credit"
                OverzichtPerRekeningToolStripMenuItem.Text = _TL(130) ' "Overzicht per rekening"
                AnalytischOverzichtToolStripMenuItem.Text = _TL(131) ' "Analytisch overzicht"
                OpenstaandeKlantenToolStripMenuItem.Text = _TL(132) ' "Openstaande klanten"
                OverzichtFacturenGedetailleerdToolStripMenuItem.Text = _TL(133) ' "Overzicht facturen (gedetailleerd)"
                TotalenPerRekeningToolStripMenuItem.Text = _TL(134) ' "Totalen per rekening"
                TotalenPerGroepToolStripMenuItem.Text = _TL(135) ' "Totalen per groep"
                ' RekeningenToolStripMenuItem was already set from index 85 above. This later
                ' assignment wins, so it shows _TL(136), the same text as
                ' OverzichtRekeningenToolStripMenuItem on the next line.
                RekeningenToolStripMenuItem.Text = _TL(136) ' "Rekeningen"
                OverzichtRekeningenToolStripMenuItem.Text = _TL(136) ' "Rekeningen"
                OverzichtPerRekeningToolStripMenuItem1.Text = _TL(137) ' "Overzicht per rekening"
                AnalytischOverzichtToolStripMenuItem1.Text = _TL(138) ' "Analytisch overzicht"
                TotalenPerRekeningToolStripMenuItem1.Text = _TL(139) ' "Totalen per rekening"
                TotalenPerGroepToolStripMenuItem1.Text = _TL(140) ' "Totalen per groep"
                RekeningExporterenNaarEenFactuurToolStripMenuItem.Text = _TL(141) ' "Rekeningen exporteren naar 1 factuur"
                BetalingenToolStripMenuItem.Text = _TL(142) ' "Betalingen"
                BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1.Text = _TL(143) ' "Betalingen ingeven, open staande facturen"
                OverzichtBetalingenToolStripMenuItem.Text = _TL(144) ' "Overzicht betalingen"
                EmailToolStripMenuItem.Text = _TL(145) ' "Email"
                OntvangenEmailToolStripMenuItem.Text = _TL(146) ' "Ontvangen email"
                VerzondenEmailToolStripMenuItem.Text = _TL(147) ' "Verzonden email"
                WaarborgenToolStripMenuItem.Text = _TL(148) ' "Waarborgen"
                RegistratiesToolStripMenuItem.Text = _TL(149) ' "Registraties"
                OverzichtToolStripMenuItem.Text = _TL(150) ' "Overzicht"
                StatistiekToolStripMenuItem.Text = _TL(151) ' "Statistiek"
                KlantenToolStripMenuItem3.Text = _TL(152) ' "Klanten "
                FacturatieToolStripMenuItem.Text = _TL(153) ' "Facturatie"
                ProductenToolStripMenuItem1.Text = _TL(154) ' "Producten"
                ReserveringenToolStripMenuItem1.Text = _TL(155) ' "Reserveringen"
                TouroperatorsToolStripMenuItem1.Text = _TL(156) ' "Touroperators"
                BezettingToolStripMenuItem.Text = _TL(157) ' "Bezetting"
                NISToolStripMenuItem.Text = _TL(158) ' "NIS"
                GeografischToolStripMenuItem.Text = _TL(159) ' "Geografisch"
                PostcodesToolStripMenuItem1.Text = _TL(160) ' "Postcodes"
                LandenToolStripMenuItem1.Text = _TL(161) ' "Landen"
                AlotmentToolStripMenuItem1.Text = _TL(162) ' "Alotment"
                '
                'menu Tools
                ToolsMenu.Text = _TL(163)
                ImporterenBetalingenFortisToolStripMenuItem.Text = _TL(164)
                ImporterenBetalingenIsabelToolStripMenuItem.Text = _TL(165)
                ImporterenBetalingenFlorealToolStripMenuItem.Text = _TL(166)
                ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Text = _TL(167)
                KlantenToolStripMenuItem1.Text = _TL(168)
                FacturenToolStripMenuItem1.Text = _TL(169)
                ' RekeningenToolStripMenuItem1 was already set from index 73 in the view section.
                ' This assignment replaces it, leaving _TL(170).
                RekeningenToolStripMenuItem1.Text = _TL(170)
                OverzichtToolStripMenuItem2.Text = _TL(171)
                ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Text = _TL(172)
                KlantenToolStripMenuItem2.Text = _TL(173)
                FacturenToolStripMenuItem2.Text = _TL(174)
                BetalingenToolStripMenuItem1.Text = _TL(175)
                AllesExporterenToolStripMenuItem.Text = _TL(176)
                OverzichtToolStripMenuItem1.Text = _TL(177)
                VersturenGegevensCampingBarometerToolStripMenuItem.Text = _TL(178)
                ImporterenKlantenToolStripMenuItem.Text = _TL(179)
                ' OnderhoudObjectenToolStripMenuItem was set from index 86 earlier. This later
                ' assignment overwrites it, so the item ends with _TL(180).
                OnderhoudObjectenToolStripMenuItem.Text = _TL(180)
                ExucuteQueryToolStripMenuItem.Text = _TL(181)
                VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Text = _TL(182)
                OpruimenVanDeMeterstandenToolStripMenuItem.Text = _TL(183)
                OpruimenVanDeVerwijderdeKlantenToolStripMenuItem.Text = _TL(184)
                OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Text = _TL(185)
                AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Text = _TL(186)
                LaatsteFactuurVerwijderenToolStripMenuItem.Text = _TL(187)
                VerlopenAgendapuntenVerwijderenToolStripMenuItem.Text = _TL(188)
                DatabaseAdministratieToolStripMenuItem.Text = _TL(189)
                QuerysToolStripMenuItem.Text = _TL(190)
                ' Indices 191 and 192 are not used by this method.
                OpruimenEmailToolStripMenuItem.Text = _TL(193)
                BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem.Text = _TL(194)
                OpruimenWaarborgenToolStripMenuItem.Text = _TL(195)
                DetecteerEnVervangDubbeleKlantenToolStripMenuItem.Text = _TL(196)
                ResetInternetModuleToolStripMenuItem.Text = _TL(197)
                HandleidingOpnieuwDownloadedToolStripMenuItem.Text = _TL(198)
                CassysToolStripMenuItem.Text = _TL(199)
                ProductenImporterenToolStripMenuItem.Text = _TL(200)
                FactuurMakenToolStripMenuItem.Text = _TL(201)
                OverzichtProductenToolStripMenuItem.Text = _TL(202)
                WinkelToolStripMenuItem.Text = _TL(203)
                ProductenImporterenToolStripMenuItem1.Text = _TL(204)
                FactuurMakenToolStripMenuItem1.Text = _TL(205)
                OverzichtProductenToolStripMenuItem1.Text = _TL(206)
                mnuSetup.Text = _TL(207)
                AlgemeneInstellingenToolStripMenuItem.Text = _TL(208)
                OndernemingsGegevensToolStripMenuItem.Text = _TL(209)
                GebruikersToolStripMenuItem.Text = _TL(210)
                GrondplannenToolStripMenuItem.Text = _TL(211)
                SectiesToolStripMenuItem.Text = _TL(212)
                ObjectenToolStripMenuItem.Text = _TL(213)
                FactuurToolStripMenuItem.Text = _TL(214)
                TicketPrinterToolStripMenuItem.Text = _TL(215)
                TarievenToolStripMenuItem.Text = _TL(216)
                EnergieToolStripMenuItem.Text = _TL(217)
                ProductenToolStripMenuItem.Text = _TL(218)
                LandenToolStripMenuItem.Text = _TL(219)
                DToolStripMenuItem.Text = _TL(220)
                LabelsToolStripMenuItem.Text = _TL(221)

                LogementsficheToolStripMenuItem.Text = _TL(223)
                MailImportToolStripMenuItem.Text = _TL(224)

                ' The indices jump from 224 to 288 here. These lines set toolbar tooltips and
                ' label texts, followed by a few menu items whose indices lie far above the
                ' sequential block.
                btSHCustomer.ToolTipText = _TL(288)
                btshInvoice.ToolTipText = _TL(289)
                btSHReservation.ToolTipText = _TL(290)
                btSHINOUT.ToolTipText = _TL(291)
                ' The same index supplies both the tooltip and the visible text of this button.
                btSHINOUT.Text = _TL(291)
                btSHMessageBoard.ToolTipText = _TL(292)
                btWarning.Text = _TL(293)
                Label1.Text = _TL(295)
                Label2.Text = _TL(296)
                Label3.Text = _TL(297)
                Label4.Text = _TL(298)
                Label5.Text = _TL(299)
                PoetslijstToolStripMenuItem.Text = _TL(908)
                SupportAanvraagRegistrerenToolStripMenuItem.Text = _TL(918)
                KascontroleToolStripMenuItem.Text = _TL(3194)
                OpbrengstPerObjectToolStripMenuItem.Text = _TL(3213)
                DebetCreditPerKlantToolStripMenuItem.Text = _TL(3222)
            End If
        Catch ex As Exception
            ' Any exception stops the remaining assignments. Captions set before it keep their new
            ' text, and the error is reported rather than rethrown.
            Call mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub
#End Region


End Class
