' Lets the user book a product, with quantity and price, onto an object belonging to a reservation
' that is running today. On load, it restores the last chosen product id from saved settings and
' fills in that product's description and price. It also lists the objects of undeleted
' reservations that have a customer and cover today's date. Choosing a product saves its id, so
' the next opening reuses it. OK calls AddProduct and then closes the form. Each handler opens and
' closes its own connection.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmProductForReservation
    ''' <summary>
    ''' Shared between load, product selection and AddProduct; 0 means no product chosen, and
    ''' AddProduct refuses to book while it stays 0.
    ''' </summary>
    Private cProductID As Long = 0
    Private mysql As New clMySQL
    Private cm As New clCommon

    Private Sub Translate()
        Try
            ' Captions are replaced only when _ML is set; otherwise the designer texts stay.
            If (_ML) Then
                Text = _TL(2032)
                Label1.Text = _TL(2033)
                Label2.Text = _TL(2034)
                Label3.Text = _TL(2035)
                Label4.Text = _TL(2036)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub frmProductForReservation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Translate()
            ' Reads back the id stored by btSelectProduct_Click under this form's name, defaulting
            ' to 0 on a first opening.
            cProductID = cm.GetRegister(Me.Name, "productid", 0)
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)

            If cProductID <> 0 Then

                Dim cm As New clCommon
                txtDescription.Text = cm.GetProductDescription(cn, cProductID, clGlobal.Languages.Undefined)
                nmPrice.Value = cm.GetProductPrice(cn, cProductID)

            End If

            'Objecten met reserveringen.
            Dim rs As New ADODB.Recordset
            ' A reservation beginning yesterday and ending tomorrow matches today's date, while
            ' one that ended yesterday does not. The conditions on tblreservation also drop object
            ' rows that have no matching reservation.
            rs.Open(" SELECT tblreservation.fldreservationid, tblreservationobjects.fldobjectid, " & _
            "(select fldobjectname from tblobjects where tblreservationobjects.fldobjectid = tblobjects.fldobjectid) as objectname from tblreservationobjects " & _
            "left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid " & _
            "where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 " & _
            "and tblreservation.fldbegindate <= '" & Format(Now.Date, "yyyy-MM-dd") & "' " & _
            "AND tblreservation.fldenddate >= '" & Format(Now.Date, "yyyy-MM-dd") & "' " & _
             "ORDER BY objectname;", _
            cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            While rs.EOF = False

                ' An object linked to several current reservations appears once per reservation.
                lstobjects.Items.Add(New clsLibrary.lstItem(rs.Fields.Item("fldreservationid").Value, rs.Fields.Item("objectname").Value, rs.Fields.Item("fldobjectid").Value, 0))
                rs.MoveNext()

            End While
            ' The recordset is closed before its connection.
            rs.Close()

            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectProduct.Click
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)

        Try
            'Product toevoegen indien bestaat.
            cProductID = cm.SelectProduct(cn, txtDescription.Text, clGlobal.enTypeProduct.All, False)
            cm.SaveRegister(Me.Name, "productid", cProductID)
            nmPrice.Value = cm.GetProductPrice(cn, cProductID)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' The connection is closed here even when selection or price lookup fails.
            mysql.Close(cn)
        End Try

    End Sub


    Private Sub AddProduct()

        Try
            ' The product is checked first and the selected object second, and each missing one
            ' gets its own warning.
            If cProductID <> 0 Then

                Dim objectSelected As clsLibrary.lstItem
                objectSelected = lstobjects.SelectedItem
                If Not IsNothing(objectSelected) Then

                    Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Dim cm As New clCommon
                    'Object toevoegen.
                    cm.AddProductToReservation(cn, objectSelected.GetID, cProductID, nmQTY.Value, nmPrice.Value)
                    mysql.Close(cn)

                Else
                    MessageBox.Show(IIf(_ML, _TL(2039), "Object aanduiden waarop het product moet geboekt worden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If


            Else
                MessageBox.Show(IIf(_ML, _TL(2040), "Product aangeven om te boeken!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub btCanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCanel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        AddProduct()
        ' The form closes even after AddProduct has shown a warning.
        Me.Close()
    End Sub

End Class
