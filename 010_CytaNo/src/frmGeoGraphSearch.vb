Imports JalveRix

Public Class frmGeoGraphSearch
    Dim mysql As New clMySQL
    Dim CM As New clCommon
    ''' <summary>
    ''' Asks the shared date picker for a range and copies it into both date fields only when
    ''' Selectdates returns True, so a cancelled pick keeps the current range.
    ''' </summary>
    Private Sub btCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCal.Click
        Dim cal As New clCommon
        Dim BD, ED As Date
        If cal.Selectdates(BD, ED) Then
            dtBegindate.Value = BD
            dtEndDate.Value = ED
        End If
    End Sub

    Private Sub frmGeoGraphSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves each checkbox and checked-list state as "1" or "0" under the form name, using the
        ' same keys that Load reads back.
        If chkAverageAge.Checked Then
            CM.SaveRegister(MyBase.Name, "AverageAge", "1")
        Else
            CM.SaveRegister(MyBase.Name, "AverageAge", "0")
        End If
        If chkAverageAgeFamily.Checked Then
            CM.SaveRegister(MyBase.Name, "AverageAgeFamily", "1")
        Else
            CM.SaveRegister(MyBase.Name, "AverageAgeFamily", "0")
        End If

        Dim i As Integer
        Dim l As clsLibrary.lstCountry
        i = 0
        ' Writes every item, checked or not, so a country unchecked now overwrites an earlier
        ' saved "1".
        For i = 0 To lstcountry.Items.Count - 1
            l = lstcountry.Items.Item(i)
            If lstcountry.GetItemChecked(i) Then
                CM.SaveRegister(MyBase.Name, "country" & l.GetID, "1")
            Else
                CM.SaveRegister(MyBase.Name, "country" & l.GetID, "0")
            End If
        Next
        Dim item As clsLibrary.lstItem
        For i = 0 To lstCriteria.Items.Count - 1
            item = lstCriteria.Items.Item(i)
            If lstCriteria.GetItemChecked(i) Then
                CM.SaveRegister(MyBase.Name, "cCriteria" & item.GetID, "1")
            Else
                CM.SaveRegister(MyBase.Name, "cCriteria" & item.GetID, "0")
            End If
        Next
    End Sub
    Private Sub frmGeoGraphSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults to the whole current calendar year, from 1 January to 31 December.
        dtBegindate.Value = DateSerial(Now.Year, 1, 1)
        dtEndDate.Value = DateSerial(Now.Year, 12, 31)
        Dim lc As clsLibrary.lstCountry
        For Each lc In clGlobal.Country
            ' Each country starts checked only if its saved value is "1"; a country with no saved
            ' value falls back to "0" and starts unchecked.
            lstcountry.Items.Add(lc, CBool(CM.GetRegister(MyBase.Name, "country" & lc.GetID, "0")))
        Next
        Dim ls As clsLibrary.lstItem
        For Each ls In clGlobal.cCriteria
            lstCriteria.Items.Add(ls, CBool(CM.GetRegister(MyBase.Name, "cCriteria" & ls.GetID, "0")))
        Next
        ' Unlike the lists, these two checkboxes default to "1", so on first use both start
        ' checked.
        chkAverageAge.Checked = CM.GetRegister(MyBase.Name, "AverageAge", "1")
        chkAverageAgeFamily.Checked = CM.GetRegister(MyBase.Name, "AverageAgeFamily", "1")
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        ' Setting DialogResult closes a form shown modally, and the caller then reads the chosen
        ' values from it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
