''' <summary>
''' A date-picker dialog built around the MC calendar control. On load it translates the title bar
''' when _ML is set and, unless VIRTUAL is set, caps the selectable range at 31 December of MaxYear.
''' OK and Cancel set DialogResult and then hide the form instead of closing it, so the same
''' instance can be shown again.
''' </summary>
Public Class frmCalendar
    'maak van de titelbalk een multilanguage
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(2331)
            End If
        Catch ex As Exception
            Dim err As New clMySQL
            err.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub MC_SizeChanged(sender As System.Object, e As System.EventArgs) Handles MC.SizeChanged
        ' Keeps the form 40 pixels wider than the calendar, so a 230-pixel-wide MC gives a
        ' 270-pixel-wide form.
        Me.Width = MC.Width + 40
    End Sub

    Private Sub chkScrollOption_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkScrollOption.CheckedChanged
        ' ScrollChange counts months. When checked, each arrow click moves one month; when
        ' unchecked, it jumps a whole year.
        If chkScrollOption.Checked Then
            MC.ScrollChange = 1
        Else
            MC.ScrollChange = 12
        End If
    End Sub

    Private Sub frmCalendar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Translate()
        If Not VIRTUAL Then
            ' For example, if MaxYear converts to 2030, the last date that can be picked is 31
            ' December 2030.
            MC.MaxDate = DateSerial(CInt(MaxYear), 12, 31)
        End If
    End Sub
End Class
