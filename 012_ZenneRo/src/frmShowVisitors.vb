' Lists the reservations linked to a given reservation and lets the user open one of them.
' LoadAllvisitors queries the non-deleted reservations whose linked id matches and fills the
' vsVisitors grid with one row per record. Each row holds an id item, its dates, its customer and
' a product total. A double-click or the reservation button reads the selected row's id item, asks
' the main form to show that reservation, and then closes this form.
Option Explicit On

Imports JalveRix

Public Class frmShowVisitors

    Dim mysql As New clMySQL

    Private Sub DoExit()
        Me.Close()
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        DoExit()
    End Sub

    Public Sub LoadAllvisitors(ByVal creservationid As Long)
        Dim sql As String = ""
        Dim clib As New clCommon
        Dim dbconnection As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try
            ' A zero id skips the query and leaves the grid as it was.
            If creservationid <> 0 Then
                ' The calculation column adds nights × qty × sum over the reservation's product
                ' rows whose product id is nonzero, so 3 nights, qty 2 and sum 10 gives 60.
                sql = "select fldreservationid,fldyear,fldresnr,fldbegindate,fldenddate,(select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid and tblreservationproducts.fldproductid <> 0) as calculation,fldcustomer from tblreservation where flddeleted = 0 and fldlinkedreservationid = " & creservationid & " ORDER BY fldbegindate,fldenddate,fldreservationid;"

                dbconnection = mysql.open("", "", "", "", True)
                rs = New ADODB.Recordset
                rs.Open(sql, dbconnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                With vsVisitors
                    ' Row 0 is the header, so data rows start at 1.
                    .Rows.Count = rs.RecordCount + 1
                    Dim mrow As Integer = 1
                    Do While Not rs.EOF
                        .Item(mrow, "reservationid") = New clsLibrary.lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "", 0)
                        .Item(mrow, "begindate") = rs.Fields("fldbegindate").Value
                        .Item(mrow, "enddate") = rs.Fields("fldenddate").Value
                        ' The customer name is looked up per row on the same connection while the
                        ' recordset is still open.
                        .Item(mrow, "customer") = New clsLibrary.lstItem(rs.Fields("fldcustomer").Value, clib.GetCustomerName(dbconnection, CLng(rs.Fields("fldcustomer").Value)), "", 0)
                        .Item(mrow, "calculation") = rs.Fields("calculation").Value
                        mrow = mrow + 1
                        rs.MoveNext()
                    Loop
                End With
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                rs.Close()
            End If
            If dbconnection IsNot Nothing Then
                mysql.Close(dbconnection)
            End If
        End Try
    End Sub

    Private Sub showvisitor()
        Try
            ' The row check keeps the header out, and the TypeOf check skips rows that hold no
            ' stored item.
            If vsVisitors.Row > 0 Then
                If TypeOf vsVisitors.Item(vsVisitors.Row, "reservationid") Is clsLibrary.lstItem Then
                    clGlobal.Mainform.showreservation(CType(vsVisitors.Item(vsVisitors.Row, "reservationid"), clsLibrary.lstItem).GetID)
                    ' The form closes only if showreservation returns without an exception.
                    DoExit()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub vsVisitors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsVisitors.DoubleClick
        showvisitor()
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        showvisitor()
    End Sub
End Class
