' Fills a list control with reservation types, each added only when its ST1 flag is True, with a
' fixed type code as id and a caption from _TL when _ML is set, otherwise a Dutch default.
Imports System.Drawing.Printing

Partial Public Class clCommon

    Public Sub InsertReservationType(ByVal combo As Object)

        ' Clearing first makes repeated calls replace the list instead of appending duplicates.
        combo.Items.Clear()

        If ST1(82) = True Then
            combo.Items.Add(New clsLibrary.lstItem(1, IIf(_ML, _TL(2188), "Jaarcontract"), "", 0))
        End If
        If ST1(83) = True Then
            combo.Items.Add(New clsLibrary.lstItem(2, IIf(_ML, _TL(2189), "Seizoenscontract"), "", 0))
        End If
        If ST1(84) = True Then
            combo.Items.Add(New clsLibrary.lstItem(3, IIf(_ML, _TL(2190), "Periode contract"), "", 0))
        End If
        If ST1(85) = True Then
            combo.Items.Add(New clsLibrary.lstItem(4, IIf(_ML, _TL(2191), "Dag berekening"), "", 0))
        End If
        ' Codes skip 5, and flag 87 is tested before 86, so code 6 is listed ahead of code 7.
        If ST1(87) = True Then
            combo.Items.Add(New clsLibrary.lstItem(6, IIf(_ML, _TL(2192), "MidWeekEnd"), "", 0))
        End If

        If ST1(86) = True Then
            combo.Items.Add(New clsLibrary.lstItem(7, IIf(_ML, _TL(2193), "Touroperator"), "", 0))
        End If

        If ST1(88) = True Then
            combo.Items.Add(New clsLibrary.lstItem(8, IIf(_ML, _TL(2194), "Bezoeker"), "", 0))
        End If
    End Sub

End Class
