' Checks whether the extra rental products on a reservation exceed their available stock on any
' day of its stay, and keeps the reservation's item list in step with its booked products.
' DetectProducts rebuilds tblreservationitems from tblreservationproducts. CheckRenting reads
' those items back day by day and sums each product's quantity across all reservations that hold
' it on that day. checkReservation loads the stay dates into _From and _Till before it runs the
' check, while RunCheck uses whatever fields the caller has already set.
Imports JalveRix.clsLibrary

Public Class RentingProducts
    Private mysql As New JalveRix.clMySQL
    Public _Reservationid As Long = 0
    Public _From As Date = Now.Date
    Public _Till As Date = Now.Date
    ''' <summary>
    ''' One row of the warning grid: the booked quantity of one product on one day, against its
    ''' stock limit taken from fldqtyextra.
    ''' </summary>
    Private Class Check
        Private _Date As Date
        Private _QTY As Long
        Private _Max As Long
        Private _Productid As Long
        Private _Description As String
        Public Sub New(ByVal lDate As Date, ByVal QTY As Long, ByVal Max As Long, ByVal productid As Long, ByVal description As String)
            _Date = lDate
            _QTY = QTY
            _Max = Max
            _Productid = productid
            _Description = description
        End Sub
        Public Function GetDate() As Date
            Return _Date
        End Function
        Public Function GetQTY() As Long
            Return _QTY
        End Function
        Public Function getMax() As Long
            Return _Max
        End Function
        Public Function getProduct() As lstItem
            Return New lstItem(_Productid, _Description, "", 0)
        End Function
        ''' <summary>
        ''' True when adding QTY more units would go over the limit. CheckRenting passes 1, so a row
        ''' is highlighted once the product is fully booked: max 3 and qty 3 gives 3 &lt; 4.
        ''' </summary>
        Public Function Warning(ByVal QTY As Long) As Boolean
            Dim lresult As Boolean = False
            If _Max < (_QTY + QTY) Then lresult = True
            Return lresult
        End Function


    End Class
    ''' <summary>
    ''' Replaces the reservation's items with one row per product that has extra stock (fldqtyextra
    ''' &gt; 0) and a non-zero summed quantity. It uses the caller's connection and leaves it open.
    ''' A reservationid of zero or less does nothing.
    ''' </summary>
    Public Sub DetectProducts(ByVal dbconn As ADODB.Connection, ByVal reservationid As Long)
        Dim CurrentSQL As String = ""
        Try
            If reservationid > 0 Then
                'delete old products
                CurrentSQL = " delete from tblreservationitems where fldreservationid = " & reservationid & ";"
                dbconn.Execute(CurrentSQL)
                'insert the right products (if extra and qty <> 0)
                CurrentSQL = " select tblreservationproducts.fldproductid, sum(tblreservationproducts.fldqty) as fldqty from tblreservationproducts where tblreservationproducts.fldreservationid = " & reservationid & " and tblreservationproducts.fldproductid <> 0 and tblreservationproducts.fldqty <> 0 and tblreservationproducts.fldproductid in (select fldproductid  from tblproducts where fldqtyextra > 0) GROUP BY tblreservationproducts.fldproductid ORDER BY tblreservationproducts.fldsequence;"
                Dim dbsql As New ADODB.Recordset
                dbsql.Open(CurrentSQL, dbconn)
                ' Sequence numbers restart at 1 and follow the query's order, so two product rows
                ' become sequences 1 and 2.
                Dim I As Integer = 1
                CurrentSQL = ""
                While Not dbsql.EOF
                    If CurrentSQL.Length > 0 Then CurrentSQL = CurrentSQL & ","
                    CurrentSQL = CurrentSQL & "(" & reservationid
                    CurrentSQL += "," & dbsql.Fields("fldproductid").Value
                    ' Str puts a leading space before non-negative numbers; Trim drops it before
                    ' the value goes into the values list.
                    CurrentSQL += "," & Trim(Str(dbsql.Fields("fldqty").Value))
                    CurrentSQL = CurrentSQL & "," & I & ")"
                    I = I + 1
                    dbsql.MoveNext()
                End While
                dbsql.Close()
                ' The insert runs only when at least one tuple was built.
                If CurrentSQL.Length > 0 Then
                    CurrentSQL = "insert into tblreservationitems (fldreservationid,fldproductid,fldqty,fldsequence)" &
                        "values" & CurrentSQL & ";"
                    dbconn.Execute(CurrentSQL)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, CurrentSQL, 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The reservation's dates overwrite _From and _Till, which keep their previous values if no
    ''' row is found. The connection is closed before CheckRenting, which opens its own.
    ''' </summary>
    Public Sub checkReservation(ByVal lReservationid As Object)
        Dim CurrentSQL As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            CurrentSQL = " select fldbegindate,fldenddate from tblreservation where fldreservationid = " & CLng(lReservationid) & ";"
            Dim DBSQL As New ADODB.Recordset
            DBSQL.Open(CurrentSQL, dbconn)
            If Not DBSQL.EOF Then
                _From = DBSQL.Fields("fldbegindate").Value
                _Till = DBSQL.Fields("fldenddate").Value
            End If
            DBSQL.Close()
            mysql.Close(dbconn)
            CheckRenting(_From, _Till, lReservationid)
        Catch ex As Exception
            If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, CurrentSQL, 0, False, False)
        End Try

    End Sub
    ''' <summary>
    ''' The caller must set _From, _Till and _Reservationid first, because nothing here loads them.
    ''' </summary>
    Public Sub RunCheck()
        CheckRenting(_From, _Till, _Reservationid)
    End Sub
    ''' <summary>
    ''' Walks each day from From to till inclusive; for example, the 1st to the 3rd runs I = 0, 1,
    ''' 2. Every product row found on every day is collected, but the dialog opens only if some day
    ''' exceeds a non-zero limit.
    ''' </summary>
    Private Sub CheckRenting(ByVal From As Date, ByVal till As Date, ByVal Reservationid As Long)
        Dim CurrentSQL As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            Dim I As Integer
            Dim DAT As Date
            Dim Warning As Boolean
            dbconn = mysql.open("", "", "", "", True)
            I = 0
            DAT = From
            Dim List As New List(Of Check)
            Warning = False
            For I = 0 To DateDiff(DateInterval.Day, From, till)
                DAT = From.AddDays(I)
                CurrentSQL = "select "
                CurrentSQL &= "(select flddescription from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) as description,"
                CurrentSQL &= "(select fldqtyextra from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) as max ,"
                CurrentSQL &= "fldproductid ,sum(fldqty)as qty " &
                    "from tblreservationitems LEFT JOIN tblreservation on tblreservationitems.fldreservationid = tblreservation.fldreservationid "
                ' A reservation blocks a product from its start date up to its end date plus the
                ' product's fldbetweenrent days, exclusive. An end on the 10th with 2 days counts
                ' it through the 11th.
                CurrentSQL &= "where fldbegindate <= '" & Format(DAT, "yyyy-MM-dd") & "' and date_add(fldenddate, interval (select fldbetweenrent from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) day) > '" & Format(DAT, "yyyy-MM-dd") & "' and tblreservationitems.fldproductid in (select fldproductid from tblreservationitems where fldreservationid = " & Reservationid & ") "
                CurrentSQL &= "group by fldproductid order by fldproductid;"
                Dim DBSQL As New ADODB.Recordset
                DBSQL.Open(CurrentSQL, dbconn)
                While Not DBSQL.EOF
                    List.Add(New Check(DAT, DBSQL.Fields("qty").Value, DBSQL.Fields("max").Value, DBSQL.Fields("fldproductid").Value, DBSQL.Fields("description").Value))
                    ' A limit of 0 never raises the dialog. A qty equal to max does not raise it
                    ' either, although Warning(1) still highlights that row.
                    If DBSQL.Fields("max").Value < DBSQL.Fields("qty").Value And DBSQL.Fields("max").Value <> 0 Then
                        Warning = True
                    End If
                    DBSQL.MoveNext()
                End While
                DBSQL.Close()
            Next
            mysql.Close(dbconn)
            If Warning = True Then
                Dim lform As frmWarningRenting = New frmWarningRenting
                lform.TopMost = True
                ' Row 0 is the grid header, so data rows start at 1. Every collected day and
                ' product is listed, not only the ones over the limit.
                lform.vs.Rows.Count = 1 + List.Count
                lform.vs.Redraw = False
                Dim lrow As Integer = 1
                For Each lCheck As Check In List
                    lform.vs(lrow, "date") = lCheck.GetDate
                    lform.vs(lrow, "qty") = lCheck.GetQTY
                    lform.vs(lrow, "max") = lCheck.getMax
                    lform.vs(lrow, "product") = lCheck.getProduct
                    If lCheck.Warning(1) = True Then lform.vs.Rows(lrow).Style = lform.vs.Styles("warning")
                    lrow = lrow + 1
                Next
                lform.vs.Redraw = True
                lform.ShowDialog()
            End If
        Catch ex As Exception
            ' Closes the connection only if it was opened and is still open, then reports the SQL
            ' that was running.
            If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, CurrentSQL, 0, False, False)
        End Try
    End Sub

End Class
