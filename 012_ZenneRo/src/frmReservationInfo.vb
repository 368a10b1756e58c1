' Shows the audit history of one reservation: its creation and change times, the user of the last
' change, and a follow-up log listed newest first in a grid. The Load handler only sets translated
' captions, so a caller must pass a reservation id to LoadInfo to fill the form. LoadInfo uses one
' connection for two read-only queries and reaches the same cleanup in Finally on every path. The
' print and preview buttons both send the filled grid to clPrintPreview with the form title as the
' heading.
Imports ADODB
Imports JalveRix

Public Class frmReservationInfo
    ''' <summary>
    ''' One helper instance, reused by LoadInfo to open and close its connection and to report
    ''' errors.
    ''' </summary>
    Private mysql As New clMySQL

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim cPrint As New clPrintPreview
        cPrint.PrintFlex(vsFollowUp, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim cPrint As New clPrintPreview
        ' The only difference from btPrint_Click is the fourth argument, True here and False
        ' there.
        cPrint.PrintFlex(vsFollowUp, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub frmReservationInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vsFollowUp.Cols("datetime").Caption = _TL(1173)
        vsFollowUp.Cols("user").Caption = _TL(1174)
        vsFollowUp.Cols("terminal").Caption = _TL(1175)
        vsFollowUp.Cols("action").Caption = _TL(1176)

        Label31.Text = _TL(1170)
        Label32.Text = _TL(1171)
        Label33.Text = _TL(1172)
    End Sub
    ''' <summary>
    ''' An id of 0 skips both queries and leaves the form unchanged, but the Finally block still
    ''' resizes the grid and turns redraw back on.
    ''' </summary>
    Public Sub LoadInfo(ByVal cReservationid As Int64)
        Dim con As Connection = Nothing
        Dim rs As Recordset = Nothing
        Try
            If cReservationid <> 0 Then
                con = mysql.open("", "", "", "", True)
                rs = New Recordset
                Dim i As Int32
                ' The id is joined into the SQL text as a number, since it is an Int64. The
                ' subquery turns the stored user id into a user name.
                rs.Open(" SELECT fldmakedate,fldchangedate,(select fldusername from tblusers where tblusers.flduserid = tblreservation.flduserid) as username,fldyear,fldresnr from tblreservation where fldreservationid = " & cReservationid & ";", con, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs.EOF Then
                    ' For example, fldyear 24 and fldresnr 117 give the title "Res :24/117", which
                    ' also becomes the printed heading.
                    Me.Text = "Res :" & rs.Fields("fldyear").Value & "/" & rs.Fields("fldresnr").Value
                    txtCreated.Text = rs.Fields("fldmakedate").Value
                    txtChanged.Text = rs.Fields("fldchangedate").Value
                    ' A NULL name clears the box, so a name from an earlier reservation does not
                    ' remain.
                    If Not IsDBNull(rs.Fields("username").Value) Then
                        txtChangedBy.Text = rs.Fields("username").Value
                    Else
                        txtChangedBy.Clear()
                    End If
                End If
                rs.Close()
                ' Repainting stays off while the rows are filled, and Finally turns it back on
                ' even after an error.
                vsFollowUp.Redraw = False
                rs = New Recordset
                rs.Open("Select flddatetime,fldaction,(select fldusername from tblusers where tblusers.flduserid = tblreservationfollowup.flduserid) as username,(select fldcomputername from tblterminals where tblterminals.fldterminal = tblreservationfollowup.fldterminal) as terminal from tblreservationfollowup where fldreservationid = " & cReservationid & " ORDER by flddatetime DESC;", con, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' Row 0 holds the captions, so three follow-up records give four rows, with data
                ' in rows 1 to 3.
                vsFollowUp.Rows.Count = rs.RecordCount + 1
                i = 1
                Do While Not rs.EOF
                    vsFollowUp(i, "datetime") = rs.Fields("flddatetime").Value
                    vsFollowUp(i, "user") = rs.Fields("username").Value
                    vsFollowUp(i, "terminal") = rs.Fields("terminal").Value
                    ' Codes 0 to 10 get text from _TL when _ML is true, and fixed text otherwise.
                    ' Any other code leaves the action cell empty.
                    Select Case rs.Fields("fldaction").Value
                        Case 0
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1211), "reservering openen")
                        Case 1
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1212), "reservering bewaren")
                        Case 2
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1213), "reservering verwijderen")
                        Case 3
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1214), "wijziging van de objecten")
                        Case 4
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1215), "wijziging van de berekening")
                        Case 5
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1216), "rekening maken")
                        Case 6
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1217), "factuur maken")
                        Case 7
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1218), "betaling maken")
                        Case 8
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1219), "in registratie")
                        Case 9
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1220), "uit registratie")
                        Case 10
                            vsFollowUp(i, "action") = IIf(_ML, _TL(1221), "datums gewijzigd")
                    End Select
                    i += 1
                    rs.MoveNext()
                Loop
                rs.Close()
                mysql.Close(con)
                ' Setting con to Nothing keeps Finally from closing the connection a second time.
                con = Nothing
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            vsFollowUp.AutoSizeCols(1)
            vsFollowUp.Redraw = True
            ' After an exception, this closes whatever recordset and connection are still open.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If con IsNot Nothing Then mysql.Close(con)
        End Try
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
