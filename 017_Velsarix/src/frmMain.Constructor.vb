' Main MDI window: the constructor picks the startup mode from the command line, and menu clicks
' open child forms from several libraries inside this window. In virtual mode it starts a
' VirtualUI browser session. It then restores the terminal id, user and account from browser
' cookies and hides menus that do not apply there. UserToCookie and ChangeCurrentAccount later
' write the user and account back to those same cookies. SetMenu sets the visibility or enabled
' state of menu items and buttons from integer-indexed ST1 entries and from VIRTUAL, which the
' constructor sets. Click handlers create a new child form, attach it to this window and show it,
' some only when LoggedOn is True, and exceptions go to the shared mysql error handler.
Imports System.Windows.Forms
Imports VelsarixData
Imports JalveRix
Imports Velsarix.Settings
Imports MelteVik
Imports Draveza
Imports ChilkatSchedulerModule
Imports Chilkat
Imports DormeRex
Imports Velsarix_Eid

Imports ADODB
Imports CytaNo
Imports ZenneRo
Imports System.IO
imports Velsarix.Settings.frmCommonSettings
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Diagnostics

Imports TXTextControl

Imports System.Drawing.Printing
Imports ValdeNia
Imports EvleVan

Imports Draveza.frmImportMailInvoices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Velsarix CLOUD"

    Public AlleMenusCreated As Boolean

    ''' <summary>
    ''' Maps ST1 entries onto menu items and buttons, reading each entry as a Boolean. Several items
    ''' are assigned more than once, and the last assignment wins, so moving a block changes the
    ''' final state of those items.
    ''' </summary>
    Private Sub SetMenu()
        ' fill in the menu limit
        ' ministratie
        GrondplanToolStripMenuItem.Visible = ST1(2)
        PlanningToolStripMenuItem.Visible = ST1(2)
        ToolStripMenuItem2.Visible = ST1(2)
        mnSearchReservation.Visible = ST1(2)
        ReserveringsNotasToolStripMenuItem.Visible = ST1(2)
        ReserveringViaRequestIDToolStripMenuItem.Visible = ST1(2)
        ReservatieToolStripMenuItem.Visible = ST1(2)
        OnderhoudObjectenToolStripMenuItem.Visible = ST1(2)
        ObjectVandaagGeboektToolStripMenuItem.Visible = ST1(2)
        ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem.Visible = ST1(2)
        VoicherIDToolStripMenuItem.Visible = ST1(2)
        GrondplannenToolStripMenuItem.Visible = ST1(2)
        LogementsficheToolStripMenuItem.Visible = ST1(2)
        ' Logementsfiche ends up visible only when ST1(2) is True and both ST1(221) and ST1(223)
        ' are False. For example, ST1(2)=True with ST1(223)=True hides it.
        If ST1(2) Then
            If (ST1(221) Or ST1(223)) Then LogementsficheToolStripMenuItem.Visible = False
        End If
        SectiesToolStripMenuItem.Visible = ST1(2)
        ObjectenToolStripMenuItem.Visible = ST1(2)
        TarievenToolStripMenuItem.Visible = ST1(2)
        ReserveringenToolStripMenuItem.Visible = ST1(2)
        OpbrengstPerObjectToolStripMenuItem.Visible = ST1(2)
        ' The first Touroperators item is set from ST1(86) here and then twice from ST1(2), so its
        ' final visibility follows ST1(2) alone. For example, ST1(86)=False with ST1(2)=True
        ' leaves it visible.
        TouroperatorsToolStripMenuItem.Visible = ST1(86)
        ' This value from ST1(86) is overwritten further down by ST1(2), so ST1(86) has no lasting
        ' effect on this item either.
        TouroperatorsToolStripMenuItem1.Visible = ST1(86)
        TouroperatorsToolStripMenuItem.Visible = ST1(2)
        TouroperatorsToolStripMenuItem.Visible = ST1(2)
        ToolStripMenuItem4.Visible = ST1(2)
        NISToolStripMenuItem.Visible = ST1(2)
        'Automatisch handelingen
        VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Visible = ST1(2)
        OpruimenAfgewerkteReserveringenToolStripMenuItem.Visible = ST1(2)
        OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Visible = ST1(2)
        AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Visible = ST1(2)
        ReserveringenToolStripMenuItem1.Visible = ST1(2)
        TouroperatorsToolStripMenuItem1.Visible = ST1(2)
        BezettingToolStripMenuItem.Visible = ST1(2)
        NISToolStripMenuItem.Visible = ST1(2)
        ' Visibility comes from ST1(2), while the enabled state is set further down from ST1(17),
        ' so the item can be shown but greyed out.
        GeografischToolStripMenuItem.Visible = ST1(2)
        ' Only hides: when ST1(2) is True, the message board item and pnMessage keep whatever
        ' state they already had.
        If Not ST1(2) Then
            MessageBoardrechtsToolStripMenuItem.Visible = False
            MessageBoardrechtsToolStripMenuItem.Visible = False
            pnMessage.Visible = False
        End If
        AutomatischeHandelingenToolStripMenuItem.Visible = ST1(2)
        VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Visible = ST1(2)
        OpruimenAfgewerkteReserveringenToolStripMenuItem.Visible = ST1(2)
        ' Overwritten further down by ST1(36), so the final visibility of this item follows
        ' ST1(36), not ST1(2).
        OpruimenVanDeMeterstandenToolStripMenuItem.Visible = ST1(2)
        OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Visible = ST1(2)
        AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Visible = ST1(2)
        OpruimenWaarborgenToolStripMenuItem.Visible = ST1(2)
        ResetInternetModuleToolStripMenuItem.Visible = ST1(2)
        ' Only when not virtual
        If Not VIRTUAL Then
            InternetModuleAANUITToolStripMenuItem.Visible = ST1(2)
        ELSE
            SSHTunnelBeveiligingToolStripMenuItem.Visible = False
        END If

        ' factuur
        mnSearchInvoice.Visible = ST1(37)
        btInvoice.Visible = ST1(37)
        ' autonummer
        AutonummerVanLogementsficheResettenToolStripMenuItem.Visible = ST1(2)
        ' The invoice menu is hidden only when both ST1(37) and ST1(43) are False; either one
        ' being True shows it.
        If Not ST1(37) And Not ST1(43) Then
            FactuurToolStripMenuItem.Visible = False
        Else
            FactuurToolStripMenuItem.Visible = True
        End If
        'rekening
        RekeningToolStripMenuItem1.Visible = ST1(43)
        RekeningToolStripMenuItem.Visible = ST1(43)
        RekeningenToolStripMenuItem.Visible = ST1(43)
        ' energie
        EnergieToolStripMenuItem1.Visible = ST1(36)
        EnergieToolStripMenuItem.Visible = ST1(36)
        OpruimenVanDeMeterstandenToolStripMenuItem.Visible = ST1(36)
        'agenda
        ToolStripSeparator11.Visible = ST1(6)
        AgendaToolStripMenuItem.Visible = ST1(6)
        'import/export
        ImporterenBetalingenFlorealToolStripMenuItem.Visible = ST1(190)
        ImporterenBetalingenFortisToolStripMenuItem.Visible = ST1(189)
        ImporterenBetalingenIsabelToolStripMenuItem.Visible = ST1(187)
        ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Visible = ST1(10)
        ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Visible = ST1(11)
        ' The mail import menu item is disabled but stays visible, while the import mail item is
        ' hidden outright.
        MailImportToolStripMenuItem.Enabled = ST1(188)
        ImportMailToolStripMenuItem.Visible = ST1(188)
        'geografische tabel
        GeografischToolStripMenuItem.Enabled = ST1(17)
        ' foutoplossen
        ToolStripMenuItem2.Visible = ST1(2)
        ProductToevoegenAanReserveringToolStripMenuItem.Visible = ST1(2)
        ' postcodes
        PostcodesToolStripMenuItem.Enabled = ST1(142)
        ' waarborgen
        WaarborgenToolStripMenuItem.Visible = ST1(135)
        ' snel handelingen
        btSHReservation.Visible = ST1(2)
        btSHINOUT.Visible = ST1(2)
        ' documenten samenvoegen
        DocumentenSamenvoegenToolStripMenuItem.Enabled = ST1(28)
        ' Alotment
        AlotmentToolStripMenuItem.Enabled = ST1(192)
        ' Alotment item 1 is enabled by ST1(192) and made visible by ST1(2), so both must be True
        ' for it to be usable.
        AlotmentToolStripMenuItem1.Enabled = ST1(192)
        AlotmentToolStripMenuItem1.Visible = ST1(2)
        'VerhuurProducten
        VerhuurProductenToolStripMenuItem.Enabled = ST1(193)
        'Cassys connectie
        CassysToolStripMenuItem.Visible = ST1(200)
        'Winkel
        WinkelToolStripMenuItem.Visible = ST1(201)
        ' versturen gegevens camping barometer
        VersturenGegevensCampingBarometerToolStripMenuItem.Visible = ST1(208)

        'Wings
        ExporterenNaarWingsToolStripMenuItem.Visible = ST1(234)
        OverzichtGeëxporteerdeFacturenToolStripMenuItem.Visible = ST1(234)

        'maakXML-export file
        ToolStripMenuItem14.Visible = ST1(238)
        MaakXMLExportficheLuxemburgToolStripMenuItem.Visible = ST1(238)

        'CAT
        CATConnectieSchermToolStripMenuItem.Visible = ST1(240)
        CATKaartenOpwaarderenToolStripMenuItem.Visible = ST1(240)
        CATZwembadkaartToolStripMenuItem.Visible = ST1(240)
        CATZoekReserveringViaKaartToolStripMenuItem.Visible = ST1(240)

        'Toegangscontrole
        DalnorioExporteerAlleKlantenToolStripMenuItem.Visible = ST1(244)

        ' ontbijten
        OntbijtenToolStripMenuItem.Visible = ST1(247)
        ' weer
        EvalutieVanHetWeerToolStripMenuItem.enabled = st1(258)
        WeerToolStripMenuItem.Enabled = ST1(258)
        WeerToolStripMenuItem1.Enabled = ST1(258)


        ' Omzet per maand volgens de reserveringen
        OmzetPerMaandVolgensReserveringenToolStripMenuItem.Visible = ST1(2)
        OmzetPerDagVolgensReserveringenToolStripMenuItem.Visible = ST1(2)
        ' Depends on blnAdminSpecial rather than on an ST1 entry.
        OpruimenOnbetaaldeFacturenToolStripMenuItem.Visible = blnAdminSpecial

        'Toegangscontrole
        ToegangscontroleToolStripMenuItem.Visible = st1(244)
        ' Every access control item in this block follows the same entry, ST1(244).
        InvoegenAlleKlantenToolStripMenuItem.Visible = st1(244)
        ResetAlleKaartenToolStripMenuItem.Visible = st1(244)
        ExportAlleReserveringenNaarToegangToolStripMenuItem.Visible = st1(244)
        ToolStripMenuItem16.Visible = st1(244)
        ToolStripMenuItem17.Visible = st1(244)
        AnnuleerHuidigeSlagboomstatusToolStripMenuItem.Visible = st1(244)
        SlagboomAltijdOpendichtToolStripMenuItem.Visible = st1(244)
        EventsToolStripMenuItem.Visible = st1(244)
        AlleKaartenNeutraalToolStripMenuItem.Visible = st1(244)
        AlleKaartenAktiefToolStripMenuItem.Visible = st1(244)
        AlleKaartenNietAktiefToolStripMenuItem.Visible = st1(244)
        SlagbomenOpenensluitenToolStripMenuItem.Visible = st1(244)
        ToolStripMenuItem18.Visible = st1(244)
        ToolStripMenuItem19.Visible = st1(244)
        ParametersToolStripMenuItem.Visible = st1(244)
        NieuwKaartenToevoegenToolStripMenuItem.Visible = st1(244)
        KaartenLoskoppelenToolStripMenuItem.Visible = st1(244)

        'Easi
        ExporterenEasiBoekhoudingToolStripMenuItem.Visible = ST1(269)

        'Releasing towel cards
        btReleasecards.Visible = ST1(271)


    End Sub

    ''' <summary>
    ''' Stores the user in BrowserUser and in the cookie that the constructor reads back on the next
    ''' virtual start. The field is assigned before the cookie call, so if SetCookie throws, the
    ''' field still holds the new user and the exception is swallowed without logging.
    ''' </summary>
    Public Sub UserToCookie(ByVal lUser As String)
        Try
            BrowserUser = lUser
            mVirtualUI.BrowserInfo.SetCookie("presyscurrentuser", BrowserUser, "2040-01-01")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as UserToCookie, for the account cookie that the constructor restores into
    ''' CurrentAccount. The field changes even when writing the cookie fails.
    ''' </summary>
    Public Sub ChangeCurrentAccount(ByVal newcurrentaccount As String)
        Try
            CurrentAccount = newcurrentaccount
            mVirtualUI.BrowserInfo.SetCookie("presysgetcurrentaccount", CurrentAccount, "2040-01-01")
        Catch ex As Exception
        End Try
    End Sub
#End Region


    'MySQL
    Dim mysql As New clMySQL

    Private PR As New ZenneRo.Procedures

    Private POP3Messages As Integer = 0
    Private POP3Import As Boolean = False
    Private blnMailThread As Boolean = False
    Private blnLogonLoaded As Boolean = False
    ''' <summary>
    ''' Gate for the Grondplan, Planning, Klanten and invoice button handlers; while it is False
    ''' those clicks do nothing.
    ''' </summary>
    Private LoggedOn As Boolean = False
    Private MailRetry As Integer = 0
    Private chkWarning As Integer = 0


    Public Res1Ready As Integer = 0 'new reservation mails is not looping
    Public Res2Ready As Integer = 0 'information request mails is not looping


    Private blnDBOK As Boolean = False

    ' is needed to be loaded
    Dim CM As New clCommon
    Dim cTime As Integer = 60 ' will be read from parameters database

    ''' <summary>
    ''' Both values are captured once, when the form is constructed.
    ''' </summary>
    Dim username As String = My.User.Name
    Dim computer As String = My.Computer.Name
    ''' <summary>
    ''' Taken from the executing assembly's CodeBase, which is a URI string rather than a plain file
    ''' path.
    ''' </summary>
    Public programpath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase)

    Private statustimer As Integer = 0

    Private VirtualConnectionID As Long = 0
    Private VirtualAlive As Integer = 0
    Private virtualaction As Integer = 0
    Private VirtualActionMessage As String = ""
    Private VirtualTarget As Date = Date.Now
    ''' <summary>
    ''' Filled from browser cookies only in virtual mode; otherwise they stay empty unless
    ''' UserToCookie or ChangeCurrentAccount sets them.
    ''' </summary>
    Public BrowserTerminal As String = ""
    Public BrowserUser As String = ""
    Public CurrentAccount As String = ""
    Private counter As Long = 0
    Private alive As Long = 0
    Private DBLOADED As Boolean = False
    Private LastLicenceCheck As Date

    ''' <summary>
    ''' InitializeComponent runs first so that every menu item and label touched below already
    ''' exists. The mode is then decided from the raw command line.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' for using statup folder !
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.GetFullPath("..\\..\\..\\..\\data"))
        ' onderstaande gebruikt voor full debug
        Dim strCommandLineParameters As String = Interaction.Command()

        ' for better coding
        If strCommandLineParameters.ToUpper.Contains("VIRTUAL") And strCommandLineParameters.ToUpper <> "VIRTUAL" Then
            ' This is the Virtual Terminal
            CM.WriteLog("Change parameter from '" & strCommandLineParameters & "' to VIRTUAL", "")
            ' Any argument that contains VIRTUAL in any letter case but is not exactly that word
            ' is collapsed to VIRTUAL. For example, "/virtual debug" becomes "VIRTUAL", while an
            ' exact "virtual" is left alone and still passes the upper-cased test below.
            strCommandLineParameters = "VIRTUAL"
        End If

        If strCommandLineParameters.ToUpper = "VIRTUAL" Then

            CM.WriteLog("Virtual start of program.    ===> parameter : " & strCommandLineParameters, "")

            Try

                ' VIRTUAL is set before anything that can throw, so it is already True even if the
                ' rest of the virtual setup fails.
                VIRTUAL = True
                Me.Text = "Velsarix + CLOUD"
                Me.MinimizeBox = False
                Me.MaximizeBox = False

                mVirtualUI = New Cybele.Thinfinity.VirtualUI
                mVirtualUI.StdDialogs = False

                'On the browser to allow the view HTML
                'NOTE: The file must be in the folder of the EXE
                mVirtualUI.AllowExecute(Application.StartupPath & "\ConvertToPDF.exe")

                'Start the UI instance.
                mVirtualUI.Start()
                ' BrowserInfo is read only after Start has run, and the unique browser id is
                ' copied into the shared JalveRix.clGlobal.
                JalveRix.clGlobal.UniqueBrowserID = mVirtualUI.BrowserInfo.UniqueBrowserId
                'Read the terminal and the user from the browser cookies.
                BrowserTerminal = "" & mVirtualUI.BrowserInfo.GetCookie("presysterminal")
                ' Prefixing with "" turns a missing cookie (Nothing) into an empty string, so the
                ' length test below also works on the first visit.
                BrowserUser = "" & mVirtualUI.BrowserInfo.GetCookie("presyscurrentuser")


                ' On the first visit from a browser, a new GUID becomes the terminal id and is
                ' saved in a cookie, so later sessions from the same browser reuse it.
                If BrowserTerminal.Length = 0 Then
                    BrowserTerminal = Guid.NewGuid.ToString
                    mVirtualUI.BrowserInfo.SetCookie("presysterminal", BrowserTerminal, "2040-01-01")
                End If


                lblbrowserterminal.Text = "Browserterminal = " & BrowserTerminal

                ' The account is restored the same way, but no default is created when the cookie
                ' is missing, so CurrentAccount stays empty.
                CurrentAccount = "" & mVirtualUI.BrowserInfo.GetCookie("presysgetcurrentaccount")
                lblbrowserterminal.Visible = True


                'Don't show your application MDI Menu and Status Bar.
                'Those actions are manually handled inside the open, close and logon events.
                AanmeldenToolStripMenuItem.Visible = False
                AfmeldenToolStripMenuItem.Visible = False
                OpenToolStripMenuItem.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripSeparator3.Visible = False ' We don't close to Windows Explorer 

                'Create the folder if it does not exist.
                If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER) Then
                    ' CreateDirectory also creates any missing parent folders of PRESYSFOLDER.
                    My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER)
                End If
                btUpload.Visible = True

                'No Tools nor Help menus available
                ExucuteQueryToolStripMenuItem.Visible = False
                DatabaseAdministratieToolStripMenuItem.Visible = False
                QuerysToolStripMenuItem.Visible = False

                InternetModuleAANUITToolStripMenuItem.Visible = False

                'Handleidingen opnieuw downloaden
                HandleidingOpnieuwDownloadedToolStripMenuItem.Visible = False

                'License and Updates already handled. Subscription will be done somewhere else.
                mnuLicentie.Visible = False
                mnuUpdate.Visible = False

                'Internet browser is a different virtual instance.
                InternetBrowserToolStripMenuItem.Visible = False

                ' remove the grip lines on mdiparrent form
                For Each ctControl As Control In Me.Controls
                    ' TryCast gives Nothing for every control that is not the MDI client area. The
                    ' first match gets the colour, and the loop stops there.
                    Dim mdic As MdiClient = TryCast(ctControl, MdiClient)
                    If mdic Is Nothing = False Then
                        mdic.BackColor = Color.SteelBlue

                        Exit For
                    End If
                Next

                ' instead of > MaximizeBox = False
                ' and > WindowState = FormWindowState.Maximized
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                ' Removing the border and maximising makes the window fill the browser view. The
                ' logon item's shortcut key is also cleared, matching the hidden logon menu.
                Me.WindowState = FormWindowState.Maximized
                AanmeldenToolStripMenuItem.ShortcutKeys = Keys.None
                CM.WriteLog("Virtual initialisation is ok." & clGlobal.UniqueBrowserID, "")
            Catch ex As Exception
                ' A failure anywhere in the virtual setup is logged and the application is asked
                ' to exit instead of continuing half-initialised.
                CM.WriteLog(ex.Message, "")
                CM.WriteLog("auto shutdown because of virtual init failure", "")
                Application.Exit()
            End Try
        Else
            ' On a normal start VIRTUAL is not set here. A non-empty argument is kept as
            ' clGlobal.PreLoadConnection; with no argument, only the start is logged.
            If strCommandLineParameters.Length > 0 Then
                ' This is the server Terminal Server
                JalveRix.clGlobal.PreLoadConnection = strCommandLineParameters

                CM.WriteLog("Normal start of program   ===> parameter : " & strCommandLineParameters & ".", "")

            Else
                ' This is the server Terminal Server
                CM.WriteLog("Normal start of program.", "")

            End If


        End If

    End Sub


    ''' <summary>
    ''' Opens the settings form with no logon check. The form is shown and pending messages are
    ''' processed with DoEvents before LoadSettings runs, so the window is already on screen while
    ''' the settings load.
    ''' </summary>
    Private Sub AlgemeneInstellingenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlgemeneInstellingenToolStripMenuItem.Click

        Try
            Dim childForm As New EvleVan.frmCommonSettings

            childForm.MdiParent = Me

            childForm.Show()

            Application.DoEvents()
            childForm.LoadSettings()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Opens a frmLayout child only after logon; while LoggedOn is False the click is ignored
    ''' without any message.
    ''' </summary>
    Private Sub GrondplanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrondplanToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim childForm As New frmLayout

                childForm.MdiParent = Me

                childForm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Same logon gate as the Grondplan item, here for the planning form.
    ''' </summary>
    Private Sub PlanningToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlanningToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim childForm As New frmPlanning

                childForm.MdiParent = Me

                childForm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the company data form whether or not anyone is logged on.
    ''' </summary>
    Private Sub OndernemingsGegevensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OndernemingsGegevensToolStripMenuItem.Click
        Try
            Dim childForm As New EvleVan.frmSociety
            childForm.MdiParent = Me
            childForm.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the user management form with no logon check.
    ''' </summary>
    Private Sub GebruikersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GebruikersToolStripMenuItem.Click
        Try
            Dim childForm As New EvleVan.frmUsers
            childForm.MdiParent = Me
            childForm.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub


    ''' <summary>
    ''' Opens EvleVan.frmLayout without a logon check, unlike the Grondplan item, which opens a
    ''' layout form only after logon.
    ''' </summary>
    Private Sub GrondplannenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrondplannenToolStripMenuItem.Click
        Try
            Dim childForm As New EvleVan.frmLayout

            childForm.MdiParent = Me

            childForm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the sections form with no logon check.
    ''' </summary>
    Private Sub SectiesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectiesToolStripMenuItem.Click
        Try
            Dim childForm As New EvleVan.frmsections

            childForm.MdiParent = Me

            childForm.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the objects form with no logon check.
    ''' </summary>
    Private Sub ObjectenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObjectenToolStripMenuItem.Click
        Try

            Dim childForm As New EvleVan.frmobjects

            childForm.MdiParent = Me

            childForm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to PRCustomer only after logon, so this menu item never opens the customer form
    ''' before logon.
    ''' </summary>
    Private Sub KlantenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KlantenToolStripMenuItem.Click
        ' add in routine to statustip
        If LoggedOn Then
            PRCustomer()
        End If

    End Sub

    ''' <summary>
    ''' Creates a new form instance on every call, so repeated clicks leave several customer windows
    ''' open.
    ''' </summary>
    Private Sub PRCustomer()
        Try

            Dim childForm As New ZenneRo.frmCustomer
            childForm.MdiParent = Me
            childForm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens EvleVan.frmInvoice with no logon check; the toolbar button below opens
    ''' ZenneRo.frmInvoice instead.
    ''' </summary>
    Private Sub FactuurToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactuurToolStripMenuItem.Click
        Try
            Dim childForm As New EvleVan.frmInvoice
            childForm.MdiParent = Me
            childForm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Opens ZenneRo.frmInvoice through PRInvoice, and only after logon.
    ''' </summary>
    Private Sub btInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInvoice.Click
        If LoggedOn Then
            PRInvoice()
        End If

    End Sub
    ''' <summary>
    ''' DoEvents lets pending window messages run after the form is created but before it is
    ''' attached to this window and shown.
    ''' </summary>
    Private Sub PRInvoice()
        Try
            Dim childForm As New ZenneRo.frmInvoice
            System.Windows.Forms.Application.DoEvents()
            childForm.MdiParent = Me

            If IsNothing(childForm) = False Then
                Dim intFIND As Integer = Nothing
                childForm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub



End Class
