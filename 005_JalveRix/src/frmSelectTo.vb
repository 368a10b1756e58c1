''' <summary>
''' Lists customers with fldtypecustomer 3 that are not deleted, and returns OK or Cancel as the
''' dialog result. On load, captions are translated, the customers are read into lstTO as
''' clsLibrary.lstItem entries keyed by fldcustomerid, and the connection is closed again.
''' </summary>
Public Class frmSelectTo
    Private Sub translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2456)
                btOK.Text = clGlobal._TL(2457)
                btCancel.Text = clGlobal._TL(2458)
            End If
        Catch ex As Exception
            ' The clMySQL instance is created only here because translate needs it only to report
            ' an error.
            Dim mysql As New clMySQL
            mysql.Errorhandler(ex.Message, ex.ToString())
        End Try
    End Sub

    Private Sub frmSelectTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mysql As New clMySQL
        Dim MyDBconnection As ADODB.Connection = Nothing
        Dim rec As ADODB.Recordset = Nothing
        Try
            Call translate()
            MyDBconnection = mysql.Open() '/// connect with database use open.
            rec = New ADODB.Recordset
            ' The LEFT JOIN yields one row per contact, so a customer with two contacts is listed
            ' twice. A customer with no contact still appears, but MySQL CONCAT returns NULL when
            ' any part is NULL, so its name is NULL.
            rec.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1))as name from tblcustomerids LEFt JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid WHERE fldtypecustomer = " & 3 & " AND tblcustomerids.flddeleted = 0;", MyDBconnection, 0, 1)
            While (rec.EOF = False)
                lstTO.Items.Add(New clsLibrary.lstItem(rec.Fields("fldcustomerid").Value, rec.Fields("name").Value, "", 0))
                rec.MoveNext()
            End While
            rec.Close()
            mysql.Close(MyDBconnection)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
            ' Each object is closed only if it exists and is still open, since the failure may
            ' occur before either was opened.
            If rec IsNot Nothing AndAlso rec.State <> ADODB.ObjectStateEnum.adStateClosed Then rec.Close()
            If MyDBconnection IsNot Nothing AndAlso MyDBconnection.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(MyDBconnection)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' OK is returned whether or not an entry in lstTO is selected.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
