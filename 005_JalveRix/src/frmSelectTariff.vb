''' <summary>
''' Lists the tariffs whose flddeleted is 0 so the user can pick one, and closes with OK or Cancel
''' as the dialog result. On load, captions are translated first. Tariffs are then read in one pass,
''' and each row becomes a clsLibrary.lstItem keyed by fldtariffid, with a type prefix added to its
''' text. The database connection is opened and closed inside the load handler, so none stays open
''' while the dialog is shown.
''' </summary>
Public Class frmSelectTariff
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Captions keep their designer text unless clGlobal._ML is True; an exception is passed to
    ''' Errorhandler and any captions not yet set stay unchanged.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2447)
                btOK.Text = clGlobal._TL(2448)
                btcancel.Text = clGlobal._TL(2449)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub frmSelectTariff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim qrystring As String = ""
        Dim MyDBConnection As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try
            Call Translate()

            'open database
            MyDBConnection = mysql.Open()
            rs = New ADODB.Recordset

            ' Sorting groups entries by tariff type, then by name, with fldto and fldtariffid as
            ' tie-breakers. The subquery takes the fldindex 0 contact of the customer in fldto, so
            ' fldname 'X' with fldfirstname1 'Y' gives 'X Y'.
            qrystring = "Select fldtariffid,fldtarifftype,fldtariffname,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tbltariffnames.fldto and fldindex = 0) as name from tbltariffnames where flddeleted = 0  order by tbltariffnames.fldtarifftype,tbltariffnames.fldtariffname,tbltariffnames.fldto,tbltariffnames.fldtariffid;"
            ' Cursor type 0 and lock type 1 are ADO's forward-only and read-only settings, which
            ' are enough for the single pass below.
            rs.Open(qrystring, MyDBConnection, 0, 1)
            While (rs.EOF = False)
                ' Rows whose fldtarifftype matches no case are skipped.
                Select Case rs.Fields("fldtarifftype").Value
                    Case clGlobal.ReservationType.Type_Year
                        ' Without clGlobal._ML, a year tariff named 'Standard' shows as 'J :
                        ' Standard'.
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2450), "J : ") & rs.Fields("fldtariffname").Value, "", 0))

                    Case clGlobal.ReservationType.Type_SeaSon
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2451), "S : ") & rs.Fields("fldtariffname").Value, "", 0))

                    Case clGlobal.ReservationType.Type_Period
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2452), "P : ") & rs.Fields("fldtariffname").Value, "", 0))

                    Case clGlobal.ReservationType.Type_Day
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2453), "D : ") & rs.Fields("fldtariffname").Value, "", 0))

                    Case clGlobal.ReservationType.Type_MidWeekEnd
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2454), "M : ") & rs.Fields("fldtariffname").Value, "", 0))

                    Case clGlobal.ReservationType.Touroperator
                        ' A tour-operator tariff 'Summer' for operator 'X' shows as 'T : X >
                        ' Summer'.
                        lstTariff.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, IIf(clGlobal._ML, clGlobal._TL(2455), "T : ") & rs.Fields("name").Value & " > " & rs.Fields("fldtariffname").Value, "", 0))

                End Select
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(MyDBConnection)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, qrystring)
            ' State is checked because the exception may occur before opening or after closing.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If MyDBConnection IsNot Nothing AndAlso MyDBConnection.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(MyDBConnection)
        End Try
    End Sub

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this value.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
