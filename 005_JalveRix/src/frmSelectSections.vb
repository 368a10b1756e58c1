''' <summary>
''' Dialog that fills a checked list with the entries of clGlobal.Sections, lets one button check or
''' uncheck them all, and closes with OK or Cancel through DialogResult.
''' </summary>
Public Class frmSelectSections
    ''' <summary>
    ''' Remembers only the last bulk toggle, not the real check states; starting False makes the
    ''' first click check everything.
    ''' </summary>
    Dim AllChecked As Boolean = False
    Private Sub Translate()
        Try
            ' Captions are replaced only in this mode; otherwise the designer texts stay.
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(2444)
                btok.Text = clGlobal._TL(2445)
                btcancel.Text = clGlobal._TL(2446)
            End If
        Catch ex As Exception
            Dim mySQL As New clMySQL
            mySQL.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub
    Private Sub frmGetSections_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Translate catches its own errors, so a failed caption lookup still lets the list
            ' load.
            Translate()
            For Each Sect As clsLibrary.lstItem In clGlobal.Sections
                Me.lstSections.Items.Add(Sect)
            Next
        Catch ex As Exception
            Dim mySQL As New clMySQL
            mySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns this value.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btChangeSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeSelected.Click
        ' Items checked by hand do not change this flag, so a click may seem to do nothing.
        AllChecked = Not AllChecked
        For i As Integer = 0 To lstSections.Items.Count - 1
            lstSections.SetItemChecked(i, AllChecked)
        Next i

    End Sub
End Class
