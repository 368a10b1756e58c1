' Fills a ComboBox, ListBox or vircombo with lstItem entries for reservation statuses, then
' optionally preselects one of them. Each entry pairs a numeric status id with a label. An entry
' is added only when its ST1 flag is true, so the list's contents and order depend on those
' settings rather than on the ids. Both control branches add the same entries in the same order,
' and only the add call differs. After filling, a requested default is looked up by id and
' selected.
Imports JalveRix.clsLibrary
Imports C1.Win.C1FlexGrid
Imports ADODB
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports TXTextControl
Imports TXTextControl.Preview
Imports JalveRix.clGlobal_Text
Imports C1.Win.C1Command
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class clCommon

    ''' <summary>
    ''' The combo parameter is typed Object, so items.add, additem and selectedindex are resolved at
    ''' run time. Passing Onbepaald or NotSet as ldefault means no preselection.
    ''' </summary>
    Public Sub InsertReservationStatus(ByVal combo As Object, Optional ByVal lAll As Boolean = False, Optional ByVal webpending As Boolean = True, Optional ByVal ldefault As clGlobal.ResStatus = clGlobal.ResStatus.Onbepaald)
        If TypeOf combo Is ComboBox Or TypeOf combo Is ListBox Then
            If lAll Then
                ' Id 253 is the catch-all entry. With lAll it is first in the list and selected,
                ' unless a later default overrides the selection.
                combo.items.add(New lstItem(253, "Onbepaald", ""))
                combo.selectedindex = 0
            End If
            ' The website entry (id 8) needs both webpending and its flag, so a caller can hide it
            ' even when the flag is on.
            If webpending And ST1(298) Then combo.items.add(New lstItem(8, "Nieuw van website", ""))
            If ST1(299) Then combo.items.add(New lstItem(7, "Voorbehoud", ""))
            ' Fixed statuses 0–6 take their caption from _TL when _ML is set, and otherwise use
            ' the Dutch literal in the call.
            If ST1(300) Then combo.Items.Add(New lstItem(0, IIf(_ML, _TL(2195), "Optie"), ""))
            If ST1(301) Then combo.Items.Add(New lstItem(1, IIf(_ML, _TL(2196), "Voorlopig"), ""))
            If ST1(302) Then combo.Items.Add(New lstItem(2, IIf(_ML, _TL(2197), "Definitief"), ""))
            If ST1(303) Then combo.Items.Add(New lstItem(3, IIf(_ML, _TL(2198), "Aangekomen"), ""))
            If ST1(304) Then combo.Items.Add(New lstItem(4, IIf(_ML, _TL(2199), "Betaald"), ""))
            If ST1(305) Then combo.Items.Add(New lstItem(5, IIf(_ML, _TL(2200), "Aangekomen en betaald"), ""))
            If ST1(306) Then combo.Items.Add(New lstItem(6, IIf(_ML, _TL(2201), "Afgewerkt"), ""))

            ' Ids 11–20 are user-named statuses. Id n uses flag ST1(n + 296) and caption ST3(n +
            ' 196); for example, id 11 reads ST1(307) and ST3(207). An empty caption skips the
            ' entry even when its flag is on.
            If ST1(307) And ST3(207).Length > 0 Then combo.items.add(New lstItem(11, ST3(207), ""))
            If ST1(308) And ST3(208).Length > 0 Then combo.items.add(New lstItem(12, ST3(208), ""))
            If ST1(309) And ST3(209).Length > 0 Then combo.items.add(New lstItem(13, ST3(209), ""))
            If ST1(310) And ST3(210).Length > 0 Then combo.items.add(New lstItem(14, ST3(210), ""))
            If ST1(311) And ST3(211).Length > 0 Then combo.items.add(New lstItem(15, ST3(211), ""))
            If ST1(312) And ST3(212).Length > 0 Then combo.items.add(New lstItem(16, ST3(212), ""))
            If ST1(313) And ST3(213).Length > 0 Then combo.items.add(New lstItem(17, ST3(213), ""))
            If ST1(314) And ST3(214).Length > 0 Then combo.items.add(New lstItem(18, ST3(214), ""))
            If ST1(315) And ST3(215).Length > 0 Then combo.items.add(New lstItem(19, ST3(215), ""))
            If ST1(316) And ST3(216).Length > 0 Then combo.items.add(New lstItem(20, ST3(216), ""))

        ElseIf TypeOf combo Is vircombo Then
            ' Mirrors the ComboBox/ListBox branch item for item, but through additem. Keep both
            ' branches in step when statuses change.
            If lAll Then combo.additem(New lstItem(253, "Onbepaald", ""))
            If lAll Then combo.selectedindex = 0
            If webpending And ST1(298) Then combo.additem(New lstItem(8, "Nieuw van website", ""))
            If ST1(299) Then combo.additem(New lstItem(7, "Voorbehoud", ""))
            If ST1(300) Then combo.additem(New lstItem(0, IIf(_ML, _TL(2195), "Optie"), ""))
            If ST1(301) Then combo.additem(New lstItem(1, IIf(_ML, _TL(2196), "Voorlopig"), ""))
            If ST1(302) Then combo.additem(New lstItem(2, IIf(_ML, _TL(2197), "Definitief"), ""))
            If ST1(303) Then combo.additem(New lstItem(3, IIf(_ML, _TL(2198), "Aangekomen"), ""))
            If ST1(304) Then combo.additem(New lstItem(4, IIf(_ML, _TL(2199), "Betaald"), ""))
            If ST1(305) Then combo.additem(New lstItem(5, IIf(_ML, _TL(2200), "Aangekomen en betaald"), ""))
            If ST1(306) Then combo.additem(New lstItem(6, IIf(_ML, _TL(2201), "Afgewerkt"), ""))

            If ST1(307) And ST3(207).Length > 0 Then combo.additem(New lstItem(11, ST3(207), ""))
            If ST1(308) And ST3(208).Length > 0 Then combo.additem(New lstItem(12, ST3(208), ""))
            If ST1(309) And ST3(209).Length > 0 Then combo.additem(New lstItem(13, ST3(209), ""))
            If ST1(310) And ST3(210).Length > 0 Then combo.additem(New lstItem(14, ST3(210), ""))
            If ST1(311) And ST3(211).Length > 0 Then combo.additem(New lstItem(15, ST3(211), ""))
            If ST1(312) And ST3(212).Length > 0 Then combo.additem(New lstItem(16, ST3(212), ""))
            If ST1(313) And ST3(213).Length > 0 Then combo.additem(New lstItem(17, ST3(213), ""))
            If ST1(314) And ST3(214).Length > 0 Then combo.additem(New lstItem(18, ST3(214), ""))
            If ST1(315) And ST3(215).Length > 0 Then combo.additem(New lstItem(19, ST3(215), ""))
            If ST1(316) And ST3(216).Length > 0 Then combo.additem(New lstItem(20, ST3(216), ""))
        End If
        ' The default is matched by id, not by position, because disabled statuses shift
        ' positions. For example, with lAll on and only ST1(302) set, the list is [253, 2], and a
        ' default whose value is 2 selects index 1. If no item matches, the earlier selection
        ' stays.
        If Not ldefault = clGlobal.ResStatus.Onbepaald And Not ldefault = clGlobal.ResStatus.NotSet Then
            Dim itm As lstItem

            For ii As Integer = 0 To combo.items.count - 1
                itm = combo.items(ii)
                If itm.GetID = ldefault Then
                    combo.selectedindex = ii
                    ' Stops at the first match, so a duplicated id selects its earliest entry.
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
