' Applies discounts to the calculation rows held in vs and moves those rows onto another
' reservation. Menu handlers open a connection, call discountPercent or DiscountSpecial, and close
' the connection. Both routines look up each non-comment row's product in tblproducts and keep
' only products whose flddiscount is 1. They then either lower prices in place or add discount
' rows through Addproduct using ST2(83). The transfer handler finds a target reservation, writes
' the rows into tblreservationproducts in one INSERT after its existing sequence numbers, then
' empties the rows.
Imports JalveRix
Imports Velsarix_Alerts
Imports Velsarix_Operations.cOrderItems
Imports ADODB
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid

Partial Public Class Calculation
  Inherits System.Windows.Forms.UserControl

  ''' <summary>
  ''' Discounts qualifying rows by lpercent in one of two modes chosen by ST1(128): when true, each
  ''' row's column 6 is lowered and column 7 rebuilt; when false, the rows stay unchanged and the
  ''' discount is summed into up to two automatic rows.
  ''' </summary>
  Private Sub discountPercent(ByVal dbconn As ADODB.Connection, ByVal lpercent As Double)
    Try
      ' A zero or negative ST2(83) stops here before any row is read, since the rows added later
      ' are built from it.
      If ST2(83) <= 0 Then
        MsgBox(IIf(_ML, _TL(2124), "Geen kortings product gekend!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
        Return
      End If

      Dim lDiscountedProduct As Double = 0
      Dim ldiscountedSubProduct As Double = 0

      With vs
        ' Rows 1 through Count-2 are visited, so row 0 and the last row are never discounted.
        For i As Integer = 1 To .Rows.Count - 2
          If .Rows(i).UserData <> calcType.enComment Then
            Dim ProductID As Long = .GetData(i, 1)
            Dim rs As New ADODB.Recordset
            ' A recordset is opened and closed for each row; a product missing from tblproducts
            ' gives EOF and the row is skipped.
            rs.Open(" SELECT flddiscount from tblproducts where fldproductid = " & ProductID & ";", dbconn)
            If Not rs.EOF AndAlso rs.Fields("flddiscount").Value = 1 Then
              If ST1(128) Then
                ' Example: a price of 80 at 10 percent gives 80 - 0.8*10 = 72.
                .SetData(i, 6, .GetData(i, "price") - ((.GetData(i, "price") / 100) * lpercent))
                ' Column 7 is rebuilt as nights times qty times the value read from price after
                ' the update above.
                .SetData(i, 7, (.GetData(i, "nights") * .GetData(i, "qty")) * .GetData(i, "price"))
              Else
                ' Rows with UserData 0 or 1 and rows with UserData 2 feed separate totals; any
                ' other UserData value adds nothing. Example: a sub of 250 at 10 percent adds 25.
                If .Rows(i).UserData = 0 Or .Rows(i).UserData = 1 Then
                  lDiscountedProduct += (.GetData(i, "sub") / 100) * lpercent
                ElseIf .Rows(i).UserData = 2 Then
                  ldiscountedSubProduct += (.GetData(i, "sub") / 100) * lpercent
                End If
              End If
            End If
            rs.Close()
          End If
        Next

        ' Each nonzero total becomes its own automatic row labelled with the percent, for example
        ' "  (10%)".
        If lDiscountedProduct <> 0 Then
          Addproduct(dbconn, ST2(83), calcType.enAutomatic, 1, -1, lDiscountedProduct, "  (" & lpercent & "%)", 0)
        End If

        If ldiscountedSubProduct <> 0 Then
          Addproduct(dbconn, ST2(83), calcType.enAutomatic, 1, -1, ldiscountedSubProduct, "  (" & lpercent & "%)", 0)
        End If

        ' Totals are recalculated here only after in-place price changes.
        If ST1(128) Then
          calcTotal()
        End If
      End With
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Averages the discountable row sums per day over lTotalDay and grants one such day for each
  ''' full CalcDay block, adding the result as automatic rows. Nothing happens when lTotalDay is
  ''' below CalcDay.
  ''' </summary>
  Private Sub DiscountSpecial(ByVal dbconn As ADODB.Connection, ByVal lTotalDay As Long, Optional ByVal lMultiply As Boolean = False, Optional ByVal CalcDay As Byte = 7)
    Dim sSQL As String = ""
    Try
      If lTotalDay >= CalcDay Then
        ' Unlike discountPercent, only a value of exactly zero stops here.
        If ST2(83) = 0 Then
          MsgBox(IIf(_ML, _TL(2124), "Er is geen kortingsproduct gekend!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
          Return
        End If

        Dim ldiscountedProduct(1) As Double
        ldiscountedProduct(0) = 0
        ldiscountedProduct(1) = 0

        With vs
          For i As Integer = 1 To .Rows.Count - 2
            If .Rows(i).UserData <> calcType.enComment Then
              Dim rs As New ADODB.Recordset
              sSQL = " SELECT flddiscount FROM tblproducts WHERE fldproductid = " & CLng(.GetData(i, "productid")) & ";"
              rs.Open(sSQL, dbconn)
              If Not rs.EOF Then
                If rs.Fields("flddiscount").Value = 1 Then
                  ' Index 0 collects UserData 0 and 1; index 1 takes every other non-comment row,
                  ' not only UserData 2.
                  If .Rows(i).UserData = 0 Or .Rows(i).UserData = 1 Then 'hebergings product
                    ldiscountedProduct(0) += .GetData(i, "sub")
                  Else
                    ldiscountedProduct(1) += .GetData(i, "sub")

                  End If
                End If
              End If
              rs.Close()
            End If
          Next

          Dim discount As Double = 0
          Dim discountfix As Double = 0
          Dim sOutput As String = ""
          ' Only a CalcDay of 7 or 5 gets a label; any other value leaves the label empty.
          If CalcDay = 7 Then
            sOutput = " (6/7)"
          ElseIf CalcDay = 5 Then
            sOutput = " (4/5)"

          End If
          For a As Byte = 0 To 1
            If ldiscountedProduct(a) <> 0 Then
              ' Example with CalcDay 7: sums of 700 over 14 days give 50 per day, ll = 14 \ 7 = 2
              ' and discountfix 100. With lMultiply, ll becomes 2 + 1 = 3 and discountfix 150.
              ' Integer division drops partial blocks, so 13 days still give ll 1.
              discount = (ldiscountedProduct(a) / lTotalDay)
              Dim ll As Integer = lTotalDay \ CalcDay
              If lMultiply Then
                ll = ll + (ll - 1)
              End If
              discountfix = discount * ll

              ' Both branches make the same call; keeping the buckets apart only yields one row
              ' per nonzero bucket.
              If a = 0 Then
                Addproduct(dbconn, ST2(83), calcType.enAutomatic, 1, -1, discountfix, sOutput, 0)
              Else
                Addproduct(dbconn, ST2(83), calcType.enAutomatic, 1, -1, discountfix, sOutput, 0)
              End If
            End If
          Next
        End With
      End If
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub
#Region "opgemaakte teksten toevoegen hier"
  ''' <summary>
  ''' Each fixed-percent handler follows one pattern: open a connection, run discountPercent with
  ''' the menu's percent, then close the connection.
  ''' </summary>
  Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click 'korting 10 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 10)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click 'korting 15 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 15)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click 'korting 20 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 20)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click 'korting 30 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 30)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click 'korting 40 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 40)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click 'korting 50 %
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      discountPercent(dbconn, 50)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
    Try
      ' Cancel returns an empty string, which fails IsNumeric, so nothing changes. Any numeric
      ' text, including negative values or values above 100, is passed on as typed.
      Dim lpercent As String = InputBox("Percent", "geef kortings percentage", "5")
      If IsNumeric(lpercent) Then
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        discountPercent(dbconn, CDbl(lpercent))
        mysql.Close(dbconn)
      End If
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  ''' <summary>
  ''' Items 13 to 16 cover CalcDay 5 and 7, each without and with lMultiply, and all use Days as
  ''' lTotalDay.
  ''' </summary>
  Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      DiscountSpecial(dbconn, Days, False, 5)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      DiscountSpecial(dbconn, Days, True, 5)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      DiscountSpecial(dbconn, Days, False, 7)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

  Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
    Try
      Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
      DiscountSpecial(dbconn, Days, True, 7)
      mysql.Close(dbconn)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
    End Try
  End Sub

#End Region


  ''' <summary>
  ''' Copies the rows to a target reservation. The target is the current reservation's linked
  ''' reservation if one is set, otherwise the one returned by PR.SelectReservation. Nothing is
  ''' written when the target is 0 or is the current reservation itself.
  ''' </summary>
  Private Sub TransfererNaarReservatieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransfererNaarReservatieToolStripMenuItem.Click
    Dim s As Long
    Dim sSQL As String = ""
    Dim dbconn As ADODB.Connection = Nothing
    Try
      ' When ReservationID is 0, SaveReservation is raised before the lookup below reads the id.
      If ReservationID = 0 Then
        RaiseEvent SaveReservation(0, System.EventArgs.Empty)
      End If
      Dim lwaarschuwing As Boolean = False

      Dim llinkedReservation As Long = 0
      dbconn = mysql.open("", "", "", "", True)
      sSQL = "select fldlinkedreservationid from tblreservation where fldreservationid = " & ReservationID & ";"

      Dim rs As New ADODB.Recordset
      rs.Open(sSQL, dbconn)
      If Not rs.EOF Then
        llinkedReservation = rs.Fields("fldlinkedreservationid").Value
      End If
      rs.Close()
      mysql.Close(dbconn)

      If llinkedReservation = 0 Then
        llinkedReservation = PR.SelectReservation(0, 0, ResStatus.Onbepaald, True)
      Else
        ' A preset link sends the rows to that reservation without a choice, so a message is shown
        ' at the end.
        lwaarschuwing = True
      End If

      If llinkedReservation <> 0 And llinkedReservation <> ReservationID Then
        Dim lStartSequence As Integer = 0                'sequence number per reservation
        dbconn = mysql.open("", "", "", "", True)


        Dim rs1 As New ADODB.Recordset
        ' MAX returns NULL when the target has no products, which leaves lStartSequence at 0. New
        ' rows are numbered after the existing ones: a max of 4 with three rows gives 5, 6 and 7.
        rs1.Open(" select max(fldsequence) from tblreservationproducts where fldreservationid = " & llinkedReservation & ";", dbconn)

        If Not IsDBNull(rs1.Fields(0).Value) Then
          lStartSequence = rs1.Fields(0).Value
        End If
        rs1.Close()

        With vs
          ' All rows go into one multi-row INSERT; a comma is placed before every tuple after the
          ' first.
          sSQL = " INSERT INTO tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra) values "
          For i As Integer = 1 To .Rows.Count - 2

            If i > 1 Then sSQL = sSQL & ","
            ' s marks the field being converted and is passed to Errorhandler so a failure can be
            ' located.
            s = 10
            Dim lProductID As Long = 0
            If IsNumeric(vs(i, "productid")) Then lProductID = CLng(vs(i, "productid"))
            s = 20
            Dim sDescription As String = ""
            If Not IsNothing(vs(i, "description")) Then
              If Not IsDBNull(vs(i, "description")) Then sDescription = CStr(vs(i, "description"))
            End If
            s = 30
            Dim lnights As Integer = 0
            If IsNumeric(vs(i, "nights")) Then lnights = CInt(vs(i, "nights"))
            s = 40
            Dim lqty As Double = 0
            If IsNumeric(vs(i, "qty")) Then lqty = CDbl(vs(i, "qty"))
            s = 50
            Dim lPrice As Double = 0
            If IsNumeric(vs(i, "price")) Then lPrice = CDbl(vs(i, "price"))

            ' Backslashes are doubled before quotes are escaped; the reverse order would double
            ' the backslash added for each quote. Str always writes a period as the decimal
            ' separator, and Trim removes the leading space it gives positive numbers.
            sSQL = sSQL & "(" & llinkedReservation & "," & i + lStartSequence & "," & lProductID & ",'" & sDescription.Replace("\", "\\").Replace("'", "\'") & "'," & lnights & "," & Trim(Str(lqty)) & "," & Trim(Str(lPrice)) & ","
            ' The row's UserData is stored in fldcalc, and fldto and fldextra get 0.
            sSQL = sSQL & Trim(Str(.Rows(i).UserData))
            sSQL = sSQL & ",0,0)"
          Next
          ' With a Count of 2 or less the loop adds no tuple, so the bare INSERT header is not
          ' executed.
          If .Rows.Count > 2 Then dbconn.Execute(sSQL)
          ' The rows are cleared only after the INSERT has run, and setting Rows.Count to 1 keeps
          ' only row 0.
          KillProducts(dbconn)
          .Rows.Count = 1
        End With
        mysql.Close(dbconn)
      End If

      If lwaarschuwing Then
        MsgBox("Berekening werd op de hoofdreservering geboekt!", MsgBoxStyle.Information, "Waarschuwing")
      End If


    Catch ex As Exception
      ' The connection may already be closed or may never have been opened, so it is closed only
      ' when still open. sSQL and s go to Errorhandler to show the statement and the step.
      If dbconn IsNot Nothing AndAlso dbconn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(dbconn)
      mysql.Errorhandler(ex.Message, ex.ToString, True, sSQL, s, False, False)
    End Try

  End Sub
End Class
