' Warns when booking QTY more objects on a tariff would exceed that tariff's allotment on any day
' from _From to _Till. RUNCheck needs _Tariff set by the caller and passes the public fields to
' CheckAlotment. CheckAlotment queries each day's allotment and booked object count, then shows a
' dialog listing every checked day when at least one day is over.
Imports JalveRix.clsLibrary

Public Class clAlotment
    Private mysql As New JalveRix.clMySQL
    Public _From As Date = Now.Date
    Public _Till As Date = Now.Date
    Public _Tariff As JalveRix.clsLibrary.lstItem = Nothing
    Public _QTY As Long = 0
    Public _Reservation As Long = 0

    Private Class Check
        Private _Date As Date
        Private _QTY As Long
        Private _Alot As Long
        Public Sub New(ByVal lDate As Date, ByVal QTY As Long, ByVal Alot As Long)
            _Date = lDate
            _QTY = QTY
            _Alot = Alot
        End Sub
        Public Function GetDate() As Date
            Return _Date
        End Function
        Public Function GetQTY() As Long
            Return _QTY
        End Function
        Public Function getAlot() As Long
            Return _Alot
        End Function
        ''' <summary>
        ''' True when the booked count plus the requested QTY is above the allotment: alot 10,
        ''' booked 8 and QTY 3 gives 10 &lt; 11.
        ''' </summary>
        Public Function Warning(ByVal QTY As Long) As Boolean
            Dim lresult As Boolean = False
            If _Alot < (_QTY + QTY) Then lresult = True
            Return lresult
        End Function


    End Class
    ''' <summary>
    ''' Does nothing while _Tariff is Nothing. When _Reservation is non-zero, that reservation is
    ''' left out of the count.
    ''' </summary>
    Public Sub RUNCheck()
        If Not IsNothing(_Tariff) Then
            CheckAlotment(_From, _Till, _Tariff, _QTY, _Reservation)
        End If
    End Sub
    Private Sub CheckAlotment(ByVal From As Date, ByVal till As Date, ByVal Tariff As lstItem, ByVal QTY As Long, Optional ByVal Reservationid As Long = 0)
        Dim CurrentSQL As String = ""
        Try


            Dim dbconn As ADODB.Connection
            Dim I As Integer
            Dim DAT As Date
            Dim Warning As Boolean
            dbconn = mysql.open("", "", "", "", True)
            I = 0
            DAT = From
            Dim List As New List(Of Check)
            Warning = False
            ' Days run from From to till inclusive, but a reservation counts only on dates before
            ' its fldenddate, so its departure day is free.
            For I = 0 To DateDiff(DateInterval.Day, From, till)
                DAT = From.AddDays(I)
                ' alot comes from a subquery and is NULL when tbltariffarrdep has no row for that
                ' tariff and date. qty counts the objects of non-deleted reservations on this
                ' tariff that have a customer.
                CurrentSQL = "select (select fldcuralot from tbltariffarrdep where fldtariffid = " & CLng(Tariff.GetID) & " and flddate = '" & Format(DAT, "yyyy-MM-dd") & "') as alot,count(fldobjectid) as qty from tblreservationobjects where fldreservationid in (select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldtariffid = " & CLng(Tariff.GetID) & " and fldbegindate <= '" & Format(DAT, "yyyy-MM-dd") & "' and fldenddate > '" & Format(DAT, "yyyy-MM-dd") & "'"
                If Reservationid <> 0 Then
                    CurrentSQL &= " and fldreservationid <> " & Reservationid
                End If
                CurrentSQL &= ");"
                Dim DBSQL As New ADODB.Recordset
                DBSQL.Open(CurrentSQL, dbconn)
                If Not DBSQL.EOF Then
                    ' Days without an allotment row are skipped and do not appear in the dialog.
                    If Not IsDBNull(DBSQL.Fields("alot").Value) Then
                        List.Add(New Check(DAT, DBSQL.Fields("qty").Value, DBSQL.Fields("alot").Value))
                        ' An allotment of 0 never raises the dialog.
                        If DBSQL.Fields("alot").Value < (DBSQL.Fields("qty").Value + QTY) And DBSQL.Fields("alot").Value <> 0 Then
                            Warning = True
                        End If
                    End If
                End If
                DBSQL.Close()

            Next
            mysql.Close(dbconn)
            If Warning = True Then
                Dim lform As New frmWarningAlotment
                lform.TopMost = True
                lform.txtTarifname.Text = Tariff.GetDescription
                lform.VS.Rows.Count = 1 + List.Count
                lform.VS.Redraw = False
                Dim lrow As Integer = 1
                For Each lCheck As Check In List
                    lform.VS(lrow, "date") = lCheck.GetDate
                    ' Shows the count as it would be after booking, that is, booked plus QTY.
                    lform.VS(lrow, "objects") = lCheck.GetQTY + QTY
                    lform.VS(lrow, "alot") = lCheck.getAlot
                    If lCheck.Warning(QTY) = True Then lform.VS.Rows(lrow).Style = lform.VS.Styles("warning")
                    lrow = lrow + 1
                Next
                lform.VS.Redraw = True
                lform.ShowDialog()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, CurrentSQL, 0, False, False)
        End Try
    End Sub
End Class
