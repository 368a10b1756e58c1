' Lets the user pick one card type from a list built out of a semicolon-separated setting string.
' The chosen numeric ID goes into the public id field and DialogResult is set to OK; the form only
' hides, so the caller can still read id afterwards.
Imports JalveRix

Public Class frmCATSelectCardType


    Private Sub frmCATSelectCardType_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim st() As String
        Dim lststring As String
        Dim lst As clsLibrary.lstItem
        Dim lststin() As String
        Try
            ' Each entry has the form "name|id", so "Visa|3" builds an item from 3 and "Visa".
            ' Empty pieces, such as the one after a trailing semicolon, are skipped. A malformed
            ' entry ends the loading silently at the Catch, leaving only the items added so far.
            st = Split(clGlobal.ST3(134), ";")
            For Each lststring In st
                If lststring.Length > 0 Then
                    lststin = Split(lststring, "|")
                    lst = New clsLibrary.lstItem(CInt(lststin(1)), lststin(0), "", 0)
                    lstCardTypes.Items.Add(lst)
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Keeps its default of 1 when the user cancels or never confirms a choice.
    ''' </summary>
    Public id As Integer = 1
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click

        Try
            ' With nothing selected, OK does nothing and the dialog stays open.
            If lstCardTypes.SelectedIndex > (-1) Then
                Dim li As clsLibrary.lstItem = lstCardTypes.SelectedItem
                id = li.GetID
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Hide()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub
End Class
