' Fills the three list controls clstSociety, clstInvoice and clstCustomer with selectable fields,
' where each entry pairs a numeric code string with a display caption. Company fields use codes 1
' to 21, invoice fields use 50 to 91 and customer fields use 100 to 121. The ranges do not
' overlap, so a code alone tells which list it came from. When _ML is true, captions come from _TL
' with a fixed number; otherwise they are built-in Dutch text. Company captions first prefer a
' non-empty ST3 entry, and each list is cleared before filling, so calling the routine again
' rebuilds the lists instead of duplicating them.
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Partial Public Class frmInvoice
    Inherits Form

    ''' <summary>
    ''' Every entry gets the same third and fourth arguments ("" and 0), so only the code and
    ''' caption differ. Display order follows the sequence of Add calls, not the numeric code.
    ''' </summary>
    Private Sub LoadInit()
        ' Every ST3 index read in this block (3 to 17, 19, 21 to 25) must hold a non-Nothing
        ' string, because .Length is read on each one.
        With clstSociety.Items
            .Clear()
            ' Worked example: with ST3(3) = "" and _ML False the caption is "Naam"; with _ML True
            ' it is _TL(2556). IIf evaluates all of its arguments before choosing, so _TL(2556) is
            ' called even when ST3(3) or the literal ends up being used.
            .Add(New lstItem("1", IIf(ST3(3).Length > 0, ST3(3), IIf(_ML, _TL(2556), "Naam")), "", 0))
            .Add(New lstItem("2", IIf(ST3(4).Length > 0, ST3(4), IIf(_ML, _TL(2557), "Adres")), "", 0))
            .Add(New lstItem("3", IIf(ST3(5).Length > 0, ST3(5), IIf(_ML, _TL(2558), "Postcode")), "", 0))
            .Add(New lstItem("4", IIf(ST3(6).Length > 0, ST3(6), IIf(_ML, _TL(2559), "Woonplaats")), "", 0))
            .Add(New lstItem("5", IIf(ST3(7).Length > 0, ST3(7), IIf(_ML, _TL(2560), "Land")), "", 0))
            .Add(New lstItem("6", IIf(ST3(8).Length > 0, ST3(8), IIf(_ML, _TL(2561), "Telefoon 1")), "", 0))
            .Add(New lstItem("7", IIf(ST3(9).Length > 0, ST3(9), IIf(_ML, _TL(2562), "Telefoon 2")), "", 0))
            .Add(New lstItem("8", IIf(ST3(10).Length > 0, ST3(10), IIf(_ML, _TL(2563), "Fax 1")), "", 0))
            .Add(New lstItem("9", IIf(ST3(11).Length > 0, ST3(11), IIf(_ML, _TL(2564), "Fax 2")), "", 0))
            .Add(New lstItem("10", IIf(ST3(12).Length > 0, ST3(12), IIf(_ML, _TL(2565), "GSM 1")), "", 0))
            .Add(New lstItem("11", IIf(ST3(13).Length > 0, ST3(13), IIf(_ML, _TL(2566), "GSM 2")), "", 0))
            .Add(New lstItem("12", IIf(ST3(14).Length > 0, ST3(14), IIf(_ML, _TL(2567), "e-mail 1")), "", 0))
            .Add(New lstItem("13", IIf(ST3(15).Length > 0, ST3(15), IIf(_ML, _TL(2568), "e-mail 2")), "", 0))
            .Add(New lstItem("14", IIf(ST3(16).Length > 0, ST3(16), IIf(_ML, _TL(2569), "e-mail 3")), "", 0))
            .Add(New lstItem("15", IIf(ST3(17).Length > 0, ST3(17), IIf(_ML, _TL(2570), "BTW nr")), "", 0))
            ' The ST3 index jumps from 17 to 19 here and from 19 to 21 on the next line, while the
            ' codes stay consecutive. An ST3 index cannot be derived from a code by adding a fixed
            ' offset.
            .Add(New lstItem("16", IIf(ST3(19).Length > 0, ST3(19), IIf(_ML, _TL(2571), "Handels register")), "", 0))
            .Add(New lstItem("17", IIf(ST3(21).Length > 0, ST3(21), IIf(_ML, _TL(2572), "Rekening 1")), "", 0))
            .Add(New lstItem("18", IIf(ST3(22).Length > 0, ST3(22), IIf(_ML, _TL(2573), "Rekening 2")), "", 0))
            .Add(New lstItem("19", IIf(ST3(23).Length > 0, ST3(23), IIf(_ML, _TL(2574), "Rekening 3")), "", 0))
            .Add(New lstItem("20", IIf(ST3(24).Length > 0, ST3(24), IIf(_ML, _TL(2575), "Rekening 4")), "", 0))
            .Add(New lstItem("21", IIf(ST3(25).Length > 0, ST3(25), IIf(_ML, _TL(2576), "Rekening 5")), "", 0))
        End With

        ' Invoice captions have no ST3 override: only _ML chooses between _TL and the Dutch
        ' literal. The _TL numbers rise by one per row (2577 to 2617), following row order rather
        ' than code order.
        With clstInvoice.Items
            .Clear()
            .Add(New lstItem("50", IIf(_ML, _TL(2577), "factuur/creditnota"), "", 0))
            .Add(New lstItem("51", IIf(_ML, _TL(2578), "factuur nummer"), "", 0))
            .Add(New lstItem("52", IIf(_ML, _TL(2579), "datum"), "", 0))
            .Add(New lstItem("53", IIf(_ML, _TL(2580), "Vervaldatuù"), "", 0))
            .Add(New lstItem("54", IIf(_ML, _TL(2581), "Referentie 1"), "", 0))
            .Add(New lstItem("55", IIf(_ML, _TL(2582), "Referentie 2"), "", 0))
            .Add(New lstItem("56", IIf(_ML, _TL(2583), "Betalings referentie"), "", 0))
            .Add(New lstItem("57", IIf(_ML, _TL(2584), "totaal excl."), "", 0))
            ' Codes 87 and 88 share the default caption of code 57. With _ML False, these rows
            ' look identical and only their codes distinguish them. The same holds for
            ' 58/80/81/82, for 85/86 and for 90/91.
            .Add(New lstItem("87", IIf(_ML, _TL(2585), "totaal excl."), "", 0))
            .Add(New lstItem("88", IIf(_ML, _TL(2586), "totaal excl."), "", 0))
            .Add(New lstItem("58", IIf(_ML, _TL(2587), "totaal incl."), "", 0))
            .Add(New lstItem("80", IIf(_ML, _TL(2588), "totaal incl."), "", 0))
            .Add(New lstItem("81", IIf(_ML, _TL(2589), "totaal incl."), "", 0))
            .Add(New lstItem("82", IIf(_ML, _TL(2590), "totaal incl."), "", 0))
            ' Codes 84 to 91 are inserted among the totals instead of after 79, so they are shown
            ' next to the related total rows.
            .Add(New lstItem("84", IIf(_ML, _TL(2591), "T.Open"), "", 0))
            .Add(New lstItem("85", IIf(_ML, _TL(2592), "T.Incl+T.Open"), "", 0))
            .Add(New lstItem("86", IIf(_ML, _TL(2593), "T.Incl+T.Open"), "", 0))
            .Add(New lstItem("89", IIf(_ML, _TL(2594), "KTB"), "", 0))
            .Add(New lstItem("90", IIf(_ML, _TL(2595), "T. Incl + KTB"), "", 0))
            .Add(New lstItem("91", IIf(_ML, _TL(2596), "T. Incl + KTB"), "", 0))
            ' After the overall amount (59), the VAT rows come in triples for rates 1 to 5:
            ' percentage, base, amount. For example, rate 2 uses codes 63, 64 and 65, so rate n
            ' starts at code 57 + 3n.
            .Add(New lstItem("59", IIf(_ML, _TL(2597), "btw bedrag"), "", 0))
            .Add(New lstItem("60", IIf(_ML, _TL(2598), "btw % 1"), "", 0))
            .Add(New lstItem("61", IIf(_ML, _TL(2599), "basis 1"), "", 0))
            .Add(New lstItem("62", IIf(_ML, _TL(2600), "btw 1"), "", 0))
            .Add(New lstItem("63", IIf(_ML, _TL(2601), "btw % 2"), "", 0))
            .Add(New lstItem("64", IIf(_ML, _TL(2602), "basis 2"), "", 0))
            .Add(New lstItem("65", IIf(_ML, _TL(2603), "btw 2"), "", 0))
            .Add(New lstItem("66", IIf(_ML, _TL(2604), "btw % 3"), "", 0))
            .Add(New lstItem("67", IIf(_ML, _TL(2605), "basis 3"), "", 0))
            .Add(New lstItem("68", IIf(_ML, _TL(2606), "btw 3"), "", 0))
            .Add(New lstItem("69", IIf(_ML, _TL(2607), "btw % 4"), "", 0))
            .Add(New lstItem("70", IIf(_ML, _TL(2608), "basis 4"), "", 0))
            .Add(New lstItem("71", IIf(_ML, _TL(2609), "btw 4"), "", 0))
            .Add(New lstItem("72", IIf(_ML, _TL(2610), "btw % 5"), "", 0))
            .Add(New lstItem("73", IIf(_ML, _TL(2611), "basis 5"), "", 0))
            .Add(New lstItem("74", IIf(_ML, _TL(2612), "btw 5"), "", 0))
            .Add(New lstItem("75", IIf(_ML, _TL(2613), "Totaal te betalen"), "", 0))
            .Add(New lstItem("76", IIf(_ML, _TL(2614), "reeds betaald"), "", 0))
            .Add(New lstItem("77", IIf(_ML, _TL(2615), "Nog te betalen"), "", 0))
            .Add(New lstItem("78", IIf(_ML, _TL(2616), "Verrekening waarborgen"), "", 0))
            .Add(New lstItem("79", IIf(_ML, _TL(2617), "Onbetaal + waarborg"), "", 0))
        End With

        ' Customer codes are again out of numeric order: 121 follows 102, and 120 follows 115. Any
        ' lookup by code must search the items rather than index by position.
        With clstCustomer.Items
            .Clear()
            .Add(New lstItem("100", IIf(_ML, _TL(2618), "Klantnr"), "", 0))
            .Add(New lstItem("101", IIf(_ML, _TL(2619), "Naam"), "", 0))
            .Add(New lstItem("102", IIf(_ML, _TL(2620), "voornaam"), "", 0))
            .Add(New lstItem("121", IIf(_ML, _TL(2621), "Voornaam 2"), "", 0))
            .Add(New lstItem("103", IIf(_ML, _TL(2622), "Aanspreeknaam"), "", 0))
            .Add(New lstItem("104", IIf(_ML, _TL(2623), "Voornaam + Naam"), "", 0))
            .Add(New lstItem("105", IIf(_ML, _TL(2624), "Naam + Voornaam"), "", 0))
            .Add(New lstItem("106", IIf(_ML, _TL(2625), "Aanspreeknaaù + Naam + Voornaam"), "", 0))
            .Add(New lstItem("107", IIf(_ML, _TL(2626), "Aanspreeknaam + Voornaam + Naam"), "", 0))
            .Add(New lstItem("108", IIf(_ML, _TL(2627), "Adres"), "", 0))
            .Add(New lstItem("109", IIf(_ML, _TL(2628), "Postcode"), "", 0))
            .Add(New lstItem("110", IIf(_ML, _TL(2629), "Woonplaats"), "", 0))
            .Add(New lstItem("111", IIf(_ML, _TL(2630), "Provincie"), "", 0))
            .Add(New lstItem("112", IIf(_ML, _TL(2631), "Land"), "", 0))
            .Add(New lstItem("113", IIf(_ML, _TL(2632), "Postcode + Woonplaats"), "", 0))
            .Add(New lstItem("114", IIf(_ML, _TL(2633), "Land + Postcode + Woonplaats "), "", 0))
            .Add(New lstItem("115", IIf(_ML, _TL(2634), "BTW nummer"), "", 0))
            .Add(New lstItem("120", IIf(_ML, _TL(2635), "Taal"), "", 0))
            .Add(New lstItem("116", IIf(_ML, _TL(2636), "reservatie nummer"), "", 0))
            .Add(New lstItem("117", IIf(_ML, _TL(2637), "begindatum"), "", 0))
            .Add(New lstItem("118", IIf(_ML, _TL(2638), "einddatum"), "", 0))
            .Add(New lstItem("119", IIf(_ML, _TL(2639), "object(en)"), "", 0))
        End With
    End Sub

End Class
