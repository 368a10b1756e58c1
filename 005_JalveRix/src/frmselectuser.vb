''' <summary>
''' A dialog listing users that are not deleted. On load it sets its captions, opens a connection
''' through the form's clMySQL instance and reads tblusers forward-only and read-only. It adds one
''' lstUser item per row, then closes the recordset and the connection. OK and Cancel only set
''' DialogResult.
''' </summary>
Public Class frmSelectUser
    ''' <summary>
    ''' This one instance both opens and closes the connection and reports errors.
    ''' </summary>
    Private mysql As New clMySQL


    Private Sub Translate()
        Try

            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2459) 'Selecteer gebruiker
                btok.Text = clGlobal._TL(2460) '&Ok
                btcancel.Text = clGlobal._TL(2461) '&Annuleren
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try

    End Sub

    Private Sub frmSelectUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Translate()

            cn = mysql.open("", "", "", "", True)

            rs = New ADODB.Recordset
            ' Rows come sorted by name, then alias, then description, and are added in that order.
            rs.Open(" SELECT flduserid,fldusername from tblusers where flddeleted = 0 ORDER BY fldusername,fldalias,flddescription;", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' Both fields go through CStr, so a Null id or name throws and the Catch is
                ' reached with the list partly filled.
                lstUser.Items.Add(New clsLibrary.lstItem(CStr(rs.Fields("flduserid").Value), CStr(rs.Fields("fldusername").Value), "", 0))
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' The state checks let cleanup run wherever the failure happened, so an object that
            ' was never opened or is already closed is not closed again.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            ' The third argument is True here, but False in Translate.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        DialogResult = DialogResult.OK
    End Sub
End Class
