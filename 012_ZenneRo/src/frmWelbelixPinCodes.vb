' Fills a list with one "object --> pin" line for each object linked to the reservation in
' lreservationid. The list is reloaded each time the form is shown, and the Close button only
' closes the form.
Imports JalveRix

Public Class frmWelbelixPinCodes
    ''' <summary>
    ''' Set by the caller before the form is shown; the query is built from it in the Shown handler.
    ''' </summary>
    Public lreservationid As Long = 0

    Dim mysql As New clMySQL
    Dim CM As New clCommon

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmWelbelixPinCodes_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            Me.lstCodes.Items.Clear()
            Dim db = mysql.open("", "", "", "", True)
            ' The LEFT JOIN keeps pin rows even when no matching object record is found.
            Dim sql = " SELECT fldpin, fldobjectname from tblreservationobjectskoole LEFT JOIN tblobjects ON tblreservationobjectskoole.fldobjectid = tblobjects.fldobjectid WHERE fldreservationid = " & lreservationid & ";"
            Dim rs As New ADODB.Recordset
            Try
                rs.Open(sql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    Dim s As String = rs.Fields("fldobjectname").Value & " --> " & rs.Fields("fldpin").Value
                    Me.lstCodes.Items.Add(s)
                    rs.MoveNext()
                End While
            Finally
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                mysql.Close(db)
            End Try

        Catch ex As Exception
            ' Any failure while reading goes to the shared error handler instead of the form
            ' showing a message itself.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally

        End Try
    End Sub
End Class
