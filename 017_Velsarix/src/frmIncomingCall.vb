' Shows the caller ID of an incoming call and, when a customer id was set beforehand, looks up
' that customer's name and reservation count to enable the two action buttons. Button1 opens the
' customer on the main form, and Button2 opens their reservations and then closes the form. Each
' database use opens its own connection and closes it afterwards.
Imports JalveRix

Public Class frmIncomingCall
    ''' <summary>
    ''' Set both before the form is shown; a customer id of 0 skips the lookup.
    ''' </summary>
    Public lcustomerid As Long = 0, Callerid As String = ""
    Private mysql As New clMySQL

    ''' <summary>
    ''' Activated fires again each time the form regains focus, so the lookup and button enabling
    ''' repeat each time.
    ''' </summary>
    Private Sub frmIncomingCall_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Toon callerid
        lblCallerid.Text = Callerid

        'Toon naam klant
        If lcustomerid <> 0 Then
            Dim cCommon As New clCommon
            Dim oConn As ADODB.Connection = Nothing
            Dim cRst As ADODB.Recordset = Nothing

            Try
                oConn = mysql.open("", "", "", "", True)

                Dim Fullname As String = cCommon.GetCustomerName(oConn, lcustomerid)
                Button1.Text = Fullname
                Button1.Enabled = True

                'Kijk of klant reserveringen heeft
                Dim Rsql As String = " select count(fldreservationid) as qty from tblreservation where fldcustomer = " &
                    lcustomerid & ";"
                cRst = New ADODB.Recordset
                ' The count query returns a single row, so a forward-only, read-only cursor is
                ' enough.
                cRst.Open(Rsql, oConn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
                Dim qty As Object = cRst.Fields("qty").Value
                cRst.Close()

                ' qty is an Object, so this comparison is late-bound; a count of 0 leaves Button2
                ' as it was.
                If qty > 0 Then
                    Button2.Enabled = True
                End If

            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

            Finally
                ' Closes the recordset if an exception left it open.
                If cRst IsNot Nothing AndAlso cRst.State <> ADODB.ObjectStateEnum.adStateClosed Then cRst.Close()
                If oConn IsNot Nothing Then mysql.Close(oConn)

            End Try

        End If

    End Sub

    Private Sub frmIncomingCall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Visibility is decided here once, apart from the enabling done in Activated.
        Button2.Visible = clGlobal.ST1(2)

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            ' Does nothing without a known customer.
            If lcustomerid > 0 Then
                Dim cSpe As New ZenneRo.Procedures

                clGlobal.Mainform.ShowReservation(cSpe.SelectReservation(lcustomerid, 0, clGlobal.ResStatus.Onbepaald, True))
                Me.Close()

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opened outside the Try, so a failure here is not passed to Errorhandler.
        Dim oConn As ADODB.Connection = mysql.open("", "", "", "", True)

        Try
            clGlobal.Mainform.ShowCustomer(oConn, lcustomerid)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        Finally
            ' Runs even if ShowCustomer throws.
            mysql.Close(oConn)

        End Try

    End Sub
End Class
