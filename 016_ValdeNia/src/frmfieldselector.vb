' Shows a tree of selectable fields and hands back the numeric code of the field the user picks.
' On load, loadfields fills lstfields with group nodes and, under them, entry nodes whose keys are
' numeric codes; labels come from _TL when _ML is set and from built-in Dutch text otherwise, and
' some groups or entries appear only when ST1 flags are set. Selecting an entry stores its code in
' result and ends the dialog with OK. Cancel resets result to 0, and the OK button only asks the
' user to pick a field.
Imports JalveRix.clGlobal
Imports JalveRix
Public Class frmfieldselector
    Dim group(16) As String
    ''' <summary>
    ''' Code of the chosen field; it is public so it can be read after the form closes. It stays 0
    ''' until an entry is selected, and no entry is added with key 0.
    ''' </summary>
    Public result As Integer = 0
    Private cm As New clCommon
    ''' <summary>
    ''' The tree is filled each time the form loads, so the lists of groups and entries are fixed
    ''' for that showing.
    ''' </summary>
    Private Sub frmfieldselector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadfields()

    End Sub
    ''' <summary>
    ''' Builds the tree in three tiers: top-level groups at level 0, their entries at level 1, and
    ''' subgroups whose entries sit at level 2. Each entry's key is its code turned into a string,
    ''' for example 256 becomes the node Name "256". lstfields_AfterSelect relies on that string to
    ''' be numeric, while group names are plain words.
    ''' </summary>
    Private Sub loadfields()
        ' Only indexes 0 to 11 are filled and used below; the rest of the 17 slots stay Nothing.
        Dim group(16) As String

        ' These strings are both the key and the visible text of the group nodes, so the lookups
        ' by Nodes(group(n)) below depend on these exact values.
        group(0) = "Algemeen"
        group(1) = "Klant"
        group(2) = "Bedrijf"
        group(3) = "Partner"
        group(4) = "Reserveringen"
        group(5) = "Prijsberekening"
        group(6) = "Energie"
        group(7) = "Facturen"
        group(8) = "Verzekering"
        group(9) = "Gebruiker"
        group(10) = "rapporten"
        group(11) = "Book direct"
        With lstfields

            ' A group node must be added before Nodes(group(n)) can find it, so each group's Add
            ' comes ahead of its entries.
            .Nodes.Add(group(0), group(0))
            ' IIf is an ordinary function, so both arguments are evaluated: _TL(2210) is called
            ' even when _ML is false, and only the choice between the two labels depends on _ML.
            .Nodes(group(0)).Nodes.Add(256, IIf(_ML, _TL(2210), "datum"))
            .Nodes(group(0)).Nodes.Add(1494, IIf(_ML, _TL(2211), "datum voluit"))
            .Nodes(group(0)).Nodes.Add(70, IIf(_ML, _TL(2212), "datum/tijd"))

            .Nodes.Add(group(1), group(1))
            .Nodes(group(1)).Nodes.Add(20, IIf(_ML, _TL(2213), "klantnr"))
            .Nodes(group(1)).Nodes.Add(21, IIf(_ML, _TL(2214), "naam"))
            .Nodes(group(1)).Nodes.Add(22, IIf(_ML, _TL(2215), "voornaam"))
            .Nodes(group(1)).Nodes.Add(1525, IIf(_ML, _TL(2216), "2de_voornaam"))
            .Nodes(group(1)).Nodes.Add(23, IIf(_ML, _TL(2217), "adres"))
            .Nodes(group(1)).Nodes.Add(24, IIf(_ML, _TL(2218), "land"))
            .Nodes(group(1)).Nodes.Add(25, IIf(_ML, _TL(2219), "provincie"))
            .Nodes(group(1)).Nodes.Add(26, IIf(_ML, _TL(2220), "postcode"))
            .Nodes(group(1)).Nodes.Add(27, IIf(_ML, _TL(2221), "woonplaats"))
            .Nodes(group(1)).Nodes.Add(28, IIf(_ML, _TL(2227), "nationaliteit"))
            .Nodes(group(1)).Nodes.Add(29, IIf(_ML, _TL(2228), "telefoon"))
            .Nodes(group(1)).Nodes.Add(30, IIf(_ML, _TL(2229), "fax"))
            .Nodes(group(1)).Nodes.Add(31, IIf(_ML, _TL(2230), "gsm"))
            .Nodes(group(1)).Nodes.Add(32, IIf(_ML, _TL(2231), "email"))
            .Nodes(group(1)).Nodes.Add(33, IIf(_ML, _TL(2232), "aanspreeknaam"))
            .Nodes(group(1)).Nodes.Add(35, IIf(_ML, _TL(2233), "geboortedatum"))
            .Nodes(group(1)).Nodes.Add(36, IIf(_ML, _TL(2234), "geboortelaats"))
            .Nodes(group(1)).Nodes.Add(37, IIf(_ML, _TL(2235), "autokenteken"))
            .Nodes(group(1)).Nodes.Add(253, IIf(_ML, _TL(2236), "id_kaart"))
            .Nodes(group(1)).Nodes.Add(254, IIf(_ML, _TL(2237), "uitgegeven_door"))
            .Nodes(group(1)).Nodes.Add(1526, IIf(_ML, _TL(2238), "burgelijke_stand"))
            .Nodes(group(1)).Nodes.Add(1053, IIf(_ML, _TL(2239), "gestructureerde_medeldeling_klant"))
            .Nodes(group(1)).Nodes.Add(1527, IIf(_ML, _TL(2240), "vrij_veld1"))
            .Nodes(group(1)).Nodes.Add(1528, IIf(_ML, _TL(2241), "vrij_veld_2"))
            .Nodes(group(1)).Nodes.Add(1529, IIf(_ML, _TL(2242), "vrij_veld_3"))
            .Nodes(group(1)).Nodes.Add(1530, IIf(_ML, _TL(2243), "vrij_veld_4"))
            .Nodes(group(1)).Nodes.Add(1531, IIf(_ML, _TL(2244), "vrij_veld_5"))
            ' From here on, several entries use fixed labels with no _TL alternative, so their
            ' text stays the same whatever _ML is.
            .Nodes(group(1)).Nodes.Add(10001, "Extra 1")
            .Nodes(group(1)).Nodes.Add(10002, "Extra 2")

            .Nodes(group(1)).Nodes.Add(10003, "Advertising")
            .Nodes(group(1)).Nodes.Add(10005, "Beroep")
            .Nodes(group(1)).Nodes.Add(10004, "Opsomming sleutels/kaarten")
            .Nodes(group(1)).Nodes.Add(10, "Lijst bijkomende personen")

            .Nodes(group(1)).Nodes.Add(10010, "lijst personen")
            .Nodes(group(1)).Nodes.Add(10012, "Sleutels")
            ' Added only when ST1(252) is true; otherwise code 10013 cannot be chosen.
            If ST1(252) Then .Nodes(group(1)).Nodes.Add(10013, "Lijst sleutels")
            .Nodes(group(1)).Nodes.Add(902, IIf(_ML, _TL(2261), "klantenrekening"))

            ' Bedrijf is nested under Klant, so its entries sit at level 2. The subgroup node
            ' itself has a non-numeric name and cannot be returned as a result.
            .Nodes(group(1)).Nodes.Add(group(2), group(2))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(1487, IIf(_ML, _TL(2222), "bedrijfsnaam"))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(1488, IIf(_ML, _TL(2223), "bedrijfs_adres"))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(1489, IIf(_ML, _TL(2224), "bedrijfs_postcode"))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(1490, IIf(_ML, _TL(2225), "bedrijfs_gemeente"))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(1491, IIf(_ML, _TL(2226), "bedrijfs_land"))
            .Nodes(group(1)).Nodes(group(2)).Nodes.Add(10006, "BTW nummer")

            .Nodes(group(1)).Nodes.Add(group(3), group(3))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(38, IIf(_ML, _TL(2245), "partner"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1533, IIf(_ML, _TL(2246), "partner_naam"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1534, IIf(_ML, _TL(2247), "partner_voornaam"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1535, IIf(_ML, _TL(2248), "partner_voornaam_2"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1536, IIf(_ML, _TL(2249), "partner_geboortedatum"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1537, IIf(_ML, _TL(2250), "partner_geboorteplaats"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1538, IIf(_ML, _TL(2251), "partner_id_kaart"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1539, IIf(_ML, _TL(2252), "partner_id_uitgegeven_door"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1540, IIf(_ML, _TL(2253), "partner_adres"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1541, IIf(_ML, _TL(2254), "partner_postcode"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1542, IIf(_ML, _TL(2255), "partner_woonplaats"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1543, IIf(_ML, _TL(2256), "partner_provincie"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1544, IIf(_ML, _TL(2257), "partner_land"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1545, IIf(_ML, _TL(2258), "partner_nationaltiteit"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1546, IIf(_ML, _TL(2259), "partner_burgelijke_stand"))
            .Nodes(group(1)).Nodes(group(3)).Nodes.Add(1547, IIf(_ML, _TL(2260), "partner_beroep"))

            ' The Verzekering subgroup is also placed under Klant, not at the top level, even
            ' though its name sits in the same group array.
            .Nodes(group(1)).Nodes.Add(group(8), group(8))
            .Nodes(group(1)).Nodes(group(8)).Nodes.Add(1516, IIf(_ML, _TL(2306), "polisnummer"))
            .Nodes(group(1)).Nodes(group(8)).Nodes.Add(1517, IIf(_ML, _TL(2307), "maatschappij"))
            .Nodes(group(1)).Nodes(group(8)).Nodes.Add(1518, IIf(_ML, _TL(2308), "geldig van"))
            .Nodes(group(1)).Nodes(group(8)).Nodes.Add(1519, IIf(_ML, _TL(2309), "geldig tot"))
            .Nodes(group(1)).Nodes(group(8)).Nodes.Add(1520, IIf(_ML, _TL(2310), "polis info"))

            ' The whole Reserveringen branch, including its Prijsberekening and Energie subgroups,
            ' exists only when ST1(2) is true. Every lookup of group(4) stays inside this block,
            ' so nothing refers to the group when it is absent.
            If ST1(2) Then
                .Nodes.Add(group(4), group(4))
                .Nodes(group(4)).Nodes.Add(139, IIf(_ML, _TL(2262), "resnr"))
                .Nodes(group(4)).Nodes.Add(1052, IIf(_ML, _TL(2263), "gestructureerde_mededeling_reservering"))
                .Nodes(group(4)).Nodes.Add(121, IIf(_ML, _TL(2264), "begin_datum"))
                .Nodes(group(4)).Nodes.Add(122, IIf(_ML, _TL(2265), "eind_datum"))
                .Nodes(group(4)).Nodes.Add(1009, IIf(_ML, _TL(2266), "controle_datum"))
                .Nodes(group(4)).Nodes.Add(844, IIf(_ML, _TL(2267), "aantal_nachten"))
                .Nodes(group(4)).Nodes.Add(257, IIf(_ML, _TL(2268), "object(en)"))
                .Nodes(group(4)).Nodes.Add(1493, IIf(_ML, _TL(2269), "aantal objecten"))
                .Nodes(group(4)).Nodes.Add(1502, IIf(_ML, _TL(2270), "oppervlakte"))


                .Nodes(group(4)).Nodes.Add(1504, IIf(_ML, _TL(2271), "OBJ_TXT1"))
                .Nodes(group(4)).Nodes.Add(1505, IIf(_ML, _TL(2272), "OBJ_TXT2"))
                .Nodes(group(4)).Nodes.Add(1506, IIf(_ML, _TL(2273), "OBJ_TXT3"))
                .Nodes(group(4)).Nodes.Add(1507, IIf(_ML, _TL(2274), "OBJ_TXT4"))
                .Nodes(group(4)).Nodes.Add(1508, IIf(_ML, _TL(2275), "OBJTXT5"))
                .Nodes(group(4)).Nodes.Add(10008, "Autonummer (Fiche)")

                .Nodes(group(4)).Nodes.Add(133, IIf(_ML, _TL(2277), "sectie"))
                .Nodes(group(4)).Nodes.Add(950, IIf(_ML, _TL(2278), "extra_tekst"))
                .Nodes(group(4)).Nodes.Add(1105, IIf(_ML, _TL(2279), "standaard_tekst"))

                ' Prijsberekening entries sit at level 2 under Reserveringen, which is still
                ' within the depth lstfields_AfterSelect accepts.
                .Nodes(group(4)).Nodes.Add(group(5), group(5))
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(398, IIf(_ML, _TL(2276), "Tariefnaam"))
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(491, IIf(_ML, _TL(2280), "offerte_detail"))
                ' This entry shares _TL(2280) with code 491, so the suffix "(a5)" is what tells
                ' the two apart in the tree; their keys 491 and 10015 stay distinct.
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(10015, IIf(_ML, _TL(2280), "Offerte_detail") & "(a5)")
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(10014, "Offerte_detail+")
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(492, IIf(_ML, _TL(2281), "offerte_totaal"))
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(10016, "Voorschot")

                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(10022, "Voorschot + Offerte_totaal")
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(1495, IIf(_ML, _TL(2282), "klanten_rekening_reservering"))
                .Nodes(group(4)).Nodes(group(5)).Nodes.Add(1011, IIf(_ML, _TL(2283), "offerte_saldo"))

                ' Energie entries use fixed labels only, in codes 10017 to 10021.
                .Nodes(group(4)).Nodes.Add(group(6), group(6))
                .Nodes(group(4)).Nodes(group(6)).Nodes.Add(10017, "Energie")
                .Nodes(group(4)).Nodes(group(6)).Nodes.Add(10018, "Voorschot + Energie")
                .Nodes(group(4)).Nodes(group(6)).Nodes.Add(10019, "Detail electriciteit")
                .Nodes(group(4)).Nodes(group(6)).Nodes.Add(10021, "voorschot energie (berekening)")
                .Nodes(group(4)).Nodes(group(6)).Nodes.Add(10020, "Voorschot + Energie - Voorschot energie")

                .Nodes(group(4)).Nodes.Add(916, IIf(_ML, _TL(2284), "extra's"))
                .Nodes(group(4)).Nodes.Add(346, IIf(_ML, _TL(2285), "personen"))
                .Nodes(group(4)).Nodes.Add(389, IIf(_ML, _TL(2286), "volwassenen"))
                .Nodes(group(4)).Nodes.Add(390, IIf(_ML, _TL(2287), "kinderen"))
                .Nodes(group(4)).Nodes.Add(10009, "Namen kinderen")
                .Nodes(group(4)).Nodes.Add(10007, "Dieren")
                .Nodes(group(4)).Nodes.Add(10011, "Post nummber")

                .Nodes(group(4)).Nodes.Add(911, IIf(_ML, _TL(2288), "betaal termijn datum 1"))
                .Nodes(group(4)).Nodes.Add(912, IIf(_ML, _TL(2289), "betaal termijn bedrag 1"))
                .Nodes(group(4)).Nodes.Add(913, IIf(_ML, _TL(2290), "betaal termijn datum 2"))
                .Nodes(group(4)).Nodes.Add(914, IIf(_ML, _TL(2291), "betaal termijn bedrag 2"))
                .Nodes(group(4)).Nodes.Add(10023, "betalingen reservering")
                .Nodes(group(4)).Nodes.Add(10025, "Lijst verhuurproducten")
                .Nodes(group(4)).Nodes.Add(10030, "object rekening")
            End If

            ' The Facturen group and its entries are added only when ST1(37) is true.
            If ST1(37) Then
                .Nodes.Add(group(7), group(7))
                .Nodes(group(7)).Nodes.Add(711, IIf(_ML, _TL(2292), "factuur nummer"))
                .Nodes(group(7)).Nodes.Add(712, IIf(_ML, _TL(2293), "factuur totaal"))
                .Nodes(group(7)).Nodes.Add(713, IIf(_ML, _TL(2294), "factuur betaald"))
                .Nodes(group(7)).Nodes.Add(714, IIf(_ML, _TL(2295), "factuur onbetaald"))
                .Nodes(group(7)).Nodes.Add(715, IIf(_ML, _TL(2296), "factuur datum"))
                .Nodes(group(7)).Nodes.Add(716, IIf(_ML, _TL(2297), "factuur vervaldatum"))
                .Nodes(group(7)).Nodes.Add(1402, IIf(_ML, _TL(2298), "totaal facturen betaald"))
                .Nodes(group(7)).Nodes.Add(1403, IIf(_ML, _TL(2299), "totaal facturen onbetaald"))
                .Nodes(group(7)).Nodes.Add(1404, IIf(_ML, _TL(2300), "lijst onbetaalde facturen"))
                .Nodes(group(7)).Nodes.Add(10024, "betalingen factuur")
            End If
            ' From here to the end, the groups are added whatever the ST1 flags are.
            .Nodes.Add(group(9), group(9))
            .Nodes(group(9)).Nodes.Add(198, IIf(_ML, _TL(2301), "gebruiker"))
            .Nodes(group(9)).Nodes.Add(1485, IIf(_ML, _TL(2302), "alias"))
            .Nodes(group(9)).Nodes.Add(1486, IIf(_ML, _TL(2303), "functie omschrijving"))

            .Nodes(group(9)).Nodes.Add(1481, IIf(_ML, _TL(2304), "boekingen reservaties"))
            .Nodes(group(9)).Nodes.Add(1482, IIf(_ML, _TL(2305), "boekingen klanten"))

            ' The rapporten group is added with a lowercase name, and that name is also its
            ' visible label.
            .Nodes.Add(group(10), group(10))
            .Nodes(group(10)).Nodes.Add(1555, IIf(_ML, _TL(2311), "rapport id"))
            .Nodes(group(10)).Nodes.Add(1556, IIf(_ML, _TL(2312), "rapport datum"))
            .Nodes(group(10)).Nodes.Add(1558, IIf(_ML, _TL(2314), "rapport_werktijd"))
            .Nodes(group(10)).Nodes.Add(1559, IIf(_ML, _TL(2315), "Rapport Werkturen"))
            .Nodes(group(10)).Nodes.Add(1560, IIf(_ML, _TL(2316), "Rapport_Producten"))
            .Nodes(group(10)).Nodes.Add(1561, IIf(_ML, _TL(2317), "rapport_internal"))
            .Nodes(group(10)).Nodes.Add(1562, IIf(_ML, _TL(2318), "rapport_gebruiker"))


            ' This group holds a single entry, code 10000, so it is selectable at level 1 like any
            ' other entry.
            .Nodes.Add(group(11), group(11))
            .Nodes(group(11)).Nodes.Add(10000, "Reset pwd")


        End With

    End Sub

    ''' <summary>
    ''' AfterSelect is raised on any selection change, including keyboard navigation, so moving onto
    ''' an entry with the arrow keys also ends the dialog.
    ''' </summary>
    Private Sub lstfields_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles lstfields.AfterSelect
        ' Name holds the key given at creation, for example "1487" for bedrijfsnaam or "Bedrijf"
        ' for that subgroup.
        Dim ssel As String = lstfields.SelectedNode.Name
        Dim oo = lstfields.Tag
        ' Both tests are needed. The level test leaves out the top-level groups at level 0, and
        ' IsNumeric leaves out subgroup nodes such as Bedrijf at level 1, whose names are words.
        ' For example, Partner > partner_naam has level 2 and name "1533", so it passes; Partner
        ' itself has level 1 but the name "Partner", so it does not.
        If (lstfields.SelectedNode.Level = 1 Or lstfields.SelectedNode.Level = 2) And IsNumeric(ssel) Then
            ' CInt turns the numeric key back into the code the entry was added with, for example
            ' "1533" becomes 1533.
            result = CInt(ssel)
            ' Setting DialogResult on a form shown as a dialog closes it, so picking a field both
            ' chooses and confirms in one step.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub
    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        ' Clears any code left from an earlier selection so a cancelled dialog always reports 0.
        result = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The button never sets result or DialogResult, because only selecting an entry in the tree
    ''' does that. Clicking it just prompts the user to pick a field.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        MessageBox.Show("Selecteer een veld", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub
End Class
