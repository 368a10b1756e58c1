' Dialog that lists one customer's stored letters in a grid and hands back the id of the letter
' the user picks. The caller runs LoadDocuments with an open connection and a customer id, then
' shows the form. On load the captions are translated and the reservation column is shown or
' hidden. OK and a double-click both go through Selectdocument, which accepts only rows flagged
' available, stores the id in lResult and closes with OK. Cancel leaves lResult at 0.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Public Class OpenCustomerDocuments

#Region "Fields"
    Private mysql As New clMySQL
    ''' <summary>
    ''' Not read by any code in this class. LoadDocuments takes the customer id as a parameter
    ''' instead.
    ''' </summary>
    Public cCustomerid As Long = 0
    ''' <summary>
    ''' Holds the chosen letter id after an OK close, and 0 after a Cancel close.
    ''' </summary>
    Public lResult As Long = 0
#End Region

#Region "Public Methods"

    Public Sub LoadDocuments(ByVal dbconn As ADODB.Connection, ByVal lCustomerid As Long)
        Cursor = Cursors.WaitCursor
        Dim myRecordset As New ADODB.Recordset
        Try

            ' The two subqueries add the year and number of the linked reservation to each letter.
            ' Rows come newest id first.
            Dim pcSQLstring As String = " select fldid, flddatetime," & _
                                        "flddocument,fldavailable," & _
                                        "(select fldyear from tblreservation where tblreservation.fldreservationid = tblcustomerletters.fldreservationid) as fldyear," & _
                                        "(select fldresnr from tblreservation where tblreservation.fldreservationid = tblcustomerletters.fldreservationid) as fldresnr" & _
                                        " from tblcustomerletters" & _
                                        " where fldcustomerid = " & lCustomerid & _
                                        " order by fldid desc;"

            myRecordset.Open(pcSQLstring, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header row, so data rows start at 1 and one extra row is added.
            vs.Rows.Count = myRecordset.RecordCount + 1
            ' Painting is suspended while cells are filled one by one and is resumed once all rows
            ' are written.
            vs.Redraw = False

            Dim lCount As Integer = 1
            While myRecordset.EOF = False
                vs(lCount, "id") = myRecordset.Fields("fldid").Value
                vs(lCount, "date") = myRecordset.Fields("flddatetime").Value
                vs(lCount, "document") = myRecordset.Fields("flddocument").Value
                vs(lCount, "available") = CType(myRecordset.Fields("fldavailable").Value, Boolean)
                ' Year and reservation number are joined with a comma. For example, year Y and
                ' number N are shown as "Y, N".
                vs(lCount, "reservation") = "" & myRecordset.Fields("fldyear").Value & ", " & myRecordset.Fields("fldresnr").Value
                lCount = lCount + 1
                myRecordset.MoveNext()
            End While
            myRecordset.Close()

            vs.AutoSizeCols(1)
            vs.Redraw = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Closes the recordset only when an exception left it open. The normal path has
            ' already closed it.
            If myRecordset.State <> ADODB.ObjectStateEnum.adStateClosed Then myRecordset.Close()
        End Try
        Cursor = Cursors.Default
    End Sub


#End Region

#Region "Private Methods"
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        lResult = 0
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Call Selectdocument()
    End Sub

    Private Sub Selectdocument()
        Try
            If vs.Row > 0 Then
                ' Reads the available flag and the id by column position, while LoadDocuments
                ' writes them by name. Column 4 must therefore stay "available" and column 1 "id".
                ' On an unavailable row nothing happens and the dialog stays open.
                If CBool(vs(vs.Row, 4)) Then
                    lResult = CLng(vs(vs.Row, 1))
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub vs_DoubleClick(sender As Object, e As EventArgs) Handles vs.DoubleClick
        Call Selectdocument()
    End Sub

    Private Sub OpenCustomerDocuments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        translate()
        ' The reservation column is visible only when ST1(2) is true.
        vs.Cols("reservation").Visible = ST1(2)
    End Sub

    Private Sub translate()
        Try
            ' When _ML is false, the captions set in the form designer are kept.
            If _ML = True Then
                Text = _TL(636)


                vs.Cols("date").Caption = _TL(637)
                vs.Cols("document").Caption = _TL(638)
                vs.Cols("available").Caption = _TL(639)
                vs.Cols("reservation").Caption = _TL(640)

                btOK.Text = _TL(641)
                btCancel.Text = _TL(642)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


#End Region

End Class
