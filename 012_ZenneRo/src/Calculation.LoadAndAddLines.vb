' Loads, edits and extends the calculation lines kept in the rows of vs, either from a delimited
' string or from reservation or customer product tables. Each line keeps the product id in column
' 1, the description in 3, nights in 4, quantity in 5, price in 6 and the line total in 7. The
' row's UserData holds the calcType, which also selects the row style. Comment lines carry product
' id 0 and enComment. The loaders and the add methods switch off Redraw and AllowAddNew while they
' rebuild rows, restore both afterwards and mostly end with calcTotal.
Imports C1.Win.C1FlexGrid
Imports JalveRix.clGlobal
Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

#End Region
#Region "Calculate"
    Public Sub LoadCalcFromString(ByVal data As String, Optional ByVal lreservationid As Long = 0, Optional ByVal lcustomerid As Long = 0)
        Try
            With vs
                .Redraw = False
                ' Keeps only row 0, so every load starts from an empty calculation whatever was
                ' shown before.
                .Rows.Count = 1
                ReservationID = lreservationid
                CustomerID = lcustomerid
                Dim mTotal() As Double = New Double(2) {0.0#, 0.0#, 0.0#}
                Dim icount As Integer = 1

                ' With empty data, no line rows are built. Finally still turns Redraw back on
                ' after Exit Sub.
                If data = "" Then
                    .Rows.Count = 1
                    calcTotal()
                    Exit Sub
                End If
                ' Lines are separated by ";;" and fields by "|||". The field order is product id,
                ' description, nights, quantity, price, type, the value given to ViewPrice and a
                ' sequence number. For example, "12|||Room|||3|||2|||50|||1|||0|||1" fills a
                ' manual line with 3 nights and quantity 2.
                Dim vals As String() = Split(data, ";;")
                Dim lineParts As String()
                .AllowAddNew = False
                ' Rows are sized up front to one row per line plus row 0, so icount indexes rows 1
                ' to vals.Length.
                .Rows.Count = vals.Length + 1
                Dim counter As Integer = 0
                For Each s As String In vals
                    lineParts = Split(s, "|||")
                    .Item(icount, 1) = lineParts(0) : .Item(icount, 3) = lineParts(1)
                    ' A product id of 0 or less marks a comment line, which only keeps columns 1
                    ' and 3. A non-numeric id makes CLng throw, and the error ends up in the
                    ' MsgBox below.
                    If CLng(lineParts(0)) > 0 Then
                        ' Sequence numbers must rise strictly. counter starts at 0, so a first
                        ' line with sequence 0 warns, and sequences 1, 3, 2 warn on the third line
                        ' because 3 >= 2. Loading continues after the warning.
                        If counter >= CInt(lineParts(7)) Then
                            Dim lCommon As New JalveRix.clCommon
                            lCommon.CreateWarning("volgorde producten klopt niet" & counter & "<>" & lineParts(7), CustomerID, ReservationID)
                        End If
                        counter = CInt(lineParts(7))
                        Dim lNights As Integer = CInt(lineParts(2))
                        .Item(icount, 4) = lNights
                        ' Val reads a leading number with "." as the decimal separator and gives 0
                        ' for text it cannot parse, so a malformed quantity or price yields a zero
                        ' line instead of an error.
                        Dim lQTY As Double = Val(lineParts(3))
                        .Item(icount, 5) = lQTY
                        Dim lPrice As Double = Val(lineParts(4))
                        lPrice = Common.ViewPrice(lPrice, CByte(lineParts(6)))
                        .Item(icount, 6) = lPrice 'line price = price, day price = unrelevant
                        ' With a shown price of 50, 3 nights and quantity 2, the line total is 3 *
                        ' 2 * 50 = 300.
                        Dim lLinetotal As Double = lNights * lQTY * lPrice
                        .Item(icount, 7) = lLinetotal
                        Dim lType As Integer = CInt(lineParts(5))
                        ' Types index a three-slot array, so only types 0 to 2 fit. A higher type
                        ' throws and stops the load at that line.
                        mTotal(CInt(lineParts(5))) = mTotal(CInt(lineParts(5))) + lLinetotal
                        If lType = 1 Then
                            .Rows(icount).Style = .Styles("manual")
                        ElseIf lType = 2 Then
                            .Rows(icount).Style = .Styles("to")
                        Else
                            .Rows(icount).Style = .Styles("automatic")
                        End If
                        .Rows(icount).UserData = lType
                    Else
                        .Rows(icount).UserData = JalveRix.clGlobal.calcType.enComment
                    End If
                    icount = icount + 1
                Next
                .AllowAddNew = True
                calcTotal()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            vs.Redraw = True
        End Try
    End Sub
    Public Sub LoadCalc(ByVal dbconn As ADODB.Connection, Optional ByVal lReservationid As Long = 0, Optional ByVal lcustomerid As Long = 0)
        Dim sql As String = ""
        Try
            With vs
                .Redraw = False
                .Rows.Count = 1
                ReservationID = lReservationid
                CustomerID = lcustomerid
                Dim icount As Integer = 1
                Dim mTotal() As Double = New Double(2) {0.0#, 0.0#, 0.0#}
                ' A reservation reads nights from tblreservationproducts. The customer query
                ' selects no fldnights, so customer lines always use 1 night.
                If ReservationID > 0 Then
                    sql = sql & "SELECT fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,(select fldtva from tblproducts where tblreservationproducts.fldproductid = tblproducts.fldproductid)as fldtva from tblreservationproducts where fldreservationid = " & ReservationID & " ORDER BY fldsequence;"
                ElseIf CustomerID > 0 Then
                    sql = sql & "SELECT fldproductid,flddescription,fldqty,fldsum,fldcalc,(select fldtva from tblproducts where tblcustomerproducts.fldproductid = tblproducts.fldproductid)as fldtva from tblcustomerproducts where fldcustomerid = " & CustomerID & " order by fldsequence;"
                Else
                    ' With neither id set, the total box is written directly as a formatted zero
                    ' and calcTotal is not called.
                    .Rows.Count = 1
                    txtTotal.Text = Common.GetCurformat(0, "", "")
                    Exit Sub
                End If

                Dim data As New ADODB.Recordset
                Dim num As Integer
                data.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' The inner Finally closes the recordset and restores AllowAddNew and Redraw even
                ' when a row fails. The error still reaches the outer handler, which reports it
                ' together with the SQL text.
                Try
                .AllowAddNew = False
                ' Row count comes from RecordCount plus row 0, and icount fills rows from 1 in the
                ' order of fldsequence.
                .Rows.Count = data.RecordCount + 1
                While Not data.EOF
                    If data.Fields("fldproductid").Value > 0 Then
                        .Item(icount, 1) = data.Fields("fldproductid").Value : .Item(icount, 3) = data.Fields("flddescription").Value
                        If ReservationID > 0 Then .Item(icount, 4) = data.Fields("fldnights").Value Else .Item(icount, 4) = "1"
                        .Item(icount, 5) = data.Fields("fldqty").Value
                        Dim lPrice As Double = CDbl(data.Fields("fldsum").Value)
                        lPrice = Common.ViewPrice(lPrice, data.Fields("fldtva").Value)
                        .Item(icount, 6) = lPrice 'line price = price, day price = unrelevant
                        Dim lNights As Object = 1
                        If ReservationID > 0 Then lNights = data.Fields("fldnights").Value
                        ' lNights is an Object that is 1 for customers or the field value for
                        ' reservations. Late-bound multiplication gives, for example, 2 * 3 * 40 =
                        ' 240.
                        Dim lLinetotal As Double = lNights * data.Fields("fldqty").Value * lPrice
                        .Item(icount, 7) = lLinetotal
                        num = CInt(data.Fields("fldcalc").Value)
                        mTotal(num) = mTotal(num) + lLinetotal
                        If data.Fields("fldcalc").Value = JalveRix.clGlobal.calcType.enManual Then
                            .Rows(icount).Style = .Styles("manual")
                        ElseIf data.Fields("fldcalc").Value = JalveRix.clGlobal.calcType.enTO Then
                            .Rows(icount).Style = .Styles("to")
                        Else
                            .Rows(icount).Style = .Styles("automatic")
                        End If
                        .Rows(icount).UserData = data.Fields("fldcalc").Value
                    Else
                        ' Comment records are written with product id "0" in column 1, the same
                        ' marker AddComment uses.
                        .Item(icount, 1) = "0"
                        .Item(icount, 3) = data.Fields("flddescription").Value
                        .Rows(icount).UserData = JalveRix.clGlobal.calcType.enComment
                    End If
                    icount = icount + 1

                    data.MoveNext()
                End While
                Finally
                data.Close()
                .AllowAddNew = True
                .Redraw = True
                End Try
                calcTotal()

            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql)
        Finally
            vs.Redraw = True
        End Try
    End Sub
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            ' The connection is closed in Finally whether or not Save throws.
            Dim dbconn As ADODB.Connection = mysql.open
            Try
                Save(dbconn)
            Finally
                mysql.Close(dbconn)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.Click
        ' Confirmation is only asked when lines exist beyond row 0.
        If vs.Rows.Count > 1 Then
            If MsgBox(IIf(_ML, _TL(2121), "Huidige berekening verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                vs.Rows.Count = 1
            End If
        End If
    End Sub

    Private Sub btDelete_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.ButtonClick
        ' Row 0 is never removed, and Row is not above 0 when no line is selected.
        If vs.Row > 0 Then
            vs.Rows.Remove(vs.Row)
        End If
    End Sub
    Private Sub AlleLijnenVerwijderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleLijnenVerwijderenToolStripMenuItem.Click
        vs.Rows.Count = 1
    End Sub

    Private Sub Subotaal0VerwijderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Subotaal0VerwijderenToolStripMenuItem.Click
        DeleteZeroLines()
    End Sub
    Private Sub DeleteZeroLines()
        Try
            ' Runs backwards so a removal does not shift rows still to be visited. With totals 10,
            ' 0, 5 in rows 1 to 3, row 3 is checked first and only row 2 goes. Comment rows are
            ' skipped because they have no total in column 7.
            For index As Integer = vs.Rows.Count - 1 To 1 Step -1
                If vs.Rows(index).UserData <> JalveRix.clGlobal.calcType.enComment Then
                    If vs.GetData(index, 7) = 0 Then
                        vs.Rows.Remove(index)
                    End If
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub AlleCommentaarVerwijderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleCommentaarVerwijderenToolStripMenuItem.Click
        Try
            ' Backward loop for the same reason as in DeleteZeroLines. Any row whose UserData is
            ' enComment is dropped.
            For index As Integer = vs.Rows.Count - 1 To 0 Step -1
                If vs.Rows(index).UserData = JalveRix.clGlobal.calcType.enComment Then

                    vs.Rows.Remove(index)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region
#Region "addRows"
    Private Sub btAddProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddProduct.Click
        Try
            Dim liste As List(Of Long) 'liste met artikels
            liste = Common.SelectProducts() 'select the desired product(s)
            Dim dbconn = mysql.open
            ' Each selected product is added with the Addproduct defaults, one manual row at a
            ' time. CalculateDiscount is raised once after all of them, and only if something was
            ' chosen.
            If liste.Count > 0 Then
                For Each id As Long In liste
                    Addproduct(dbconn, id)
                Next

                RaiseEvent CalculateDiscount(0, System.EventArgs.Empty)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


    Public Sub Addproduct(ByVal dbconn As ADODB.Connection, ByVal lProductid As Long, Optional ByVal ltype As JalveRix.clGlobal.calcType = JalveRix.clGlobal.calcType.enManual, Optional ByVal lNights As Integer = 1, Optional ByVal lQTY As Double = 1, Optional ByVal lPrice As Double = 0, Optional ByVal lExtraDescription As String = "", Optional ByVal lDefault As Integer = 0)
        Try
            With vs
                .Redraw = False
                .AllowAddNew = False
                ' The new row is appended before the query runs. If the product id is not found,
                ' it stays as a blank row.
                .Rows.Count = .Rows.Count + 1
                Dim row As Integer = .Rows.Count - 1
                Dim data As New ADODB.Recordset
                data.Open(" SELECT fldarticlenr,fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu, flddefaultprice,fldtva from tblproducts where fldproductid = " & lProductid & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Try
                If Not (data.EOF) Then
                    .SetData(row, 1, data.Fields("fldproductid").Value)
                    ' The description column depends on Language, and English and German share
                    ' flddescen. Trim removes the joining space when lExtraDescription is empty.
                    Select Case Language
                        Case JalveRix.clGlobal.Languages.Dutch
                            .SetData(row, 3, Trim(data.Fields("flddescnl").Value & " " & lExtraDescription))
                        Case JalveRix.clGlobal.Languages.French
                            .SetData(row, 3, Trim(data.Fields("flddescfr").Value & " " & lExtraDescription))
                        Case JalveRix.clGlobal.Languages.English, JalveRix.clGlobal.Languages.German
                            .SetData(row, 3, Trim(data.Fields("flddescen").Value & " " & lExtraDescription))
                        Case JalveRix.clGlobal.Languages.Dutch
                            .SetData(row, 3, Trim(data.Fields("flddescdu").Value & " " & lExtraDescription))
                        Case Else
                            .SetData(row, 3, Trim(data.Fields("flddescription").Value & " " & lExtraDescription))
                    End Select

                    .SetData(row, 4, lNights)
                    .SetData(row, 5, lQTY)
                    ' A price of 0 means "use flddefaultprice", so an explicit zero price cannot
                    ' be passed in. With 2 nights, quantity 3 and a default of 40, column 7
                    ' becomes 240.
                    If lPrice = 0 Then
                        .SetData(row, 6, data.Fields("flddefaultprice").Value)
                        .SetData(row, 7, (lNights * lQTY * data.Fields("flddefaultprice").Value))
                    Else
                        .SetData(row, 6, lPrice)
                        .SetData(row, 7, (lNights * lQTY * lPrice))
                    End If
                    ' The "default" column stores lDefault as given, next to the numbered columns.
                    .SetData(row, "default", lDefault)
                    .Rows(row).UserData = ltype
                    If ltype = JalveRix.clGlobal.calcType.enManual Then
                        .Rows(row).Style = .Styles("manual")
                    ElseIf ltype = JalveRix.clGlobal.calcType.enTO Then
                        .Rows(row).Style = .Styles("to")
                    Else
                        .Rows(row).Style = .Styles("automatic")
                    End If
                End If

                Finally
                data.Close()

                .AllowAddNew = True
                .Redraw = True
                End Try
                calcTotal()
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


    Private Sub btAddComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddComment.Click
        AddComment()
    End Sub
    Public Sub AddComment(Optional ByVal lcomment As String = "")
        Try
            Dim comment As String = lcomment
            ' An empty argument prompts the user. Since InputBox returns "" on cancel, a cancelled
            ' or empty prompt adds no row.
            If comment.Length = 0 Then
                comment = InputBox(IIf(_ML, _TL(2122), "comment"), IIf(_ML, _TL(2123), "Geef commentaar"), , -1, -1)

            End If
            If comment.Length > 0 Then
                With vs
                    .Redraw = False
                    .AllowAddNew = False
                    ' Comment rows are appended at the end with product id "0" and enComment.
                    ' calcTotal is not called, because the row has no total.
                    .Rows.Count = .Rows.Count + 1
                    Dim row As Integer = .Rows.Count - 1
                    .SetData(row, 1, "0")
                    .SetData(row, 3, comment)
                    .Rows(row).UserData = JalveRix.clGlobal.calcType.enComment
                    .AllowAddNew = True
                    .Redraw = True
                End With

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

#End Region


End Class
