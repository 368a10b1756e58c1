' Handles the planning form's year choice, list pickers, criteria filter and grid snapshots.
' Picking a year reassigns each object's section for that year in the database, resets the
' planning window to that calendar year and reloads the planning once the form has loaded. The
' filter text box and the criteria checklist both redraw the grid through refreshplanning.
' Snapshots of vsPlanning go to the clipboard or, in virtual mode, to a downloaded JPEG.
Imports JalveRix
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports ADODB

Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form


  Private Enum cSteps
    NOSTEP = 0
    Step1 = 1
    Step2 = 2
    Step3 = 3
    Step4 = 4
    Step5 = 5
  End Enum


  ''' <summary>
  ''' Read by Action; the shown code sets only Renew, from the contract renew menu item.
  ''' </summary>
  Private Enum Actions
    NoAction = 0
    Delete = 1
    Move = 2
    Renew = 3
  End Enum

  ''' <summary>
  ''' Sections are updated before the dates change, and the reload is skipped until blnLoaded is
  ''' set. For example, 2024 gives a window from 1 January 2024 to 31 December 2024.
  ''' </summary>
  Private Sub cboyear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboyear.SelectedIndexChanged
    UpdatePlanningSections(CInt(Me.cboyear.Text))
    Planningstart = DateSerial(Me.cboyear.Text, 1, 1)
    PlanningStop = DateSerial(Me.cboyear.Text, 12, 31)
    If blnLoaded Then
      ReloadPlanning()
    End If

  End Sub

  ''' <summary>
  ''' The multi-table update copies the section stored for lYear into tblobjects.fldsection; objects
  ''' with no row for that year keep their current section. The Finally block closes the connection
  ''' even when the update fails.
  ''' </summary>
  Private Sub UpdatePlanningSections(ByVal lYear As Integer)
    Dim sSql As String
    Dim cn As Connection = Nothing

    sSql = "update tblobjects,tblobjectsections " & _
           " set tblobjects.fldsection = tblobjectsections.fldsectionid" & _
           " where tblobjects.fldobjectid = tblobjectsections.fldobjectid" & _
           " and tblobjectsections.fldyear = " & lYear & ";"

    Try
      cn = mysql.open()
      cn.Execute(sSql)
    Catch ex As Exception
      mysql.Errorhandler(ex.Message, ex.ToString, True, sSql)
    Finally
      If cn IsNot Nothing Then mysql.Close(cn)
    End Try

  End Sub


  Private Sub btexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btexit.Click
    Me.Close()
  End Sub

  Private Sub btSelectSection_Click(sender As Object, e As EventArgs) Handles btSelectSection.Click
    ' A Nothing result leaves both the text box and the combo unchanged.
    Dim lst As clsLibrary.lstItem = cm.SelectFromList(Me.cbsections)
    If Not IsNothing(lst) Then
      Me.txtSection.Text = lst.GetDescription
      Me.cbsections.SelectedItem = lst
    End If
  End Sub

  Private Sub btSelectTariff_Click(sender As Object, e As EventArgs) Handles btSelectTariff.Click
    Dim lst As clsLibrary.lstItem = cm.SelectFromList(Me.cbTarief)
    If Not IsNothing(lst) Then
      Me.txtTariff.Text = lst.GetDescription
      Me.cbTarief.SelectedItem = lst
    End If
  End Sub

  Private Sub btSelectYear_Click(sender As Object, e As EventArgs) Handles btSelectYear.Click
    ' The ?. operator turns a Nothing selection into a Nothing string, so the If is skipped.
    ' Setting SelectedItem on cboyear raises cboyear_SelectedIndexChanged.
    Dim lst As String = cm.SelectFromList(Me.cboyear)?.ToString
    If Not IsNothing(lst) Then
      Me.txtYear.Text = lst
      Me.cboyear.SelectedItem = lst
    End If
  End Sub


  Private Sub Button1_Click(sender As Object, e As EventArgs)


  End Sub

  ''' <summary>
  ''' The grid is rebuilt on every keystroke.
  ''' </summary>
  Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
    refreshplanning()
  End Sub

  Private Sub lblcriteria_MouseEnter(sender As Object, e As EventArgs) Handles lblcriteria.MouseEnter

  End Sub

  ''' <summary>
  ''' Leaving the list hides it and applies the checked criteria.
  ''' </summary>
  Private Sub lstCriteria_MouseLeave(sender As Object, e As EventArgs) Handles lstCriteria.MouseLeave
    Me.lstCriteria.Visible = False
    refreshplanning()
  End Sub

  ''' <summary>
  ''' While the list is open, a click on the label unchecks every criterion, closes the list and
  ''' redraws. Otherwise the list opens at the label's left edge.
  ''' </summary>
  Private Sub lblcriteria_Click(sender As Object, e As EventArgs) Handles lblcriteria.Click
    If Me.lstCriteria.Visible = True Then
      For i = 0 To Me.lstCriteria.Items.Count - 1
        If Me.lstCriteria.GetItemChecked(i) = True Then
          Me.lstCriteria.SetItemChecked(i, False)
        End If
      Next

      Me.lstCriteria.Visible = False
      refreshplanning()
    Else
      Dim location = sender.bounds
      Me.lstCriteria.Left = location.Left
      Me.lstCriteria.Top = 0
      Me.lstCriteria.Visible = True
    End If
  End Sub

  Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles btCopyToClipboard.Click


    ' Only the grid's current on-screen size is drawn, so rows and columns scrolled out of view
    ' are not captured.
    Dim bmp As New Bitmap(Me.vsPlanning.Width, Me.vsPlanning.Height)
    Dim rect As New Rectangle(0, 0, Me.vsPlanning.Width, Me.vsPlanning.Height) 'rectangle specifies the part of the control which you want to draw
    Me.vsPlanning.DrawToBitmap(bmp, rect)
    ' In virtual mode the image is saved as a JPEG named with a timestamp to the second, then
    ' offered for download as planning.jpg.
    If clGlobal.VIRTUAL = False Then
      Clipboard.SetImage(bmp)
    Else
      Dim sFileName As String
      sFileName = Me.cm.GetDownloadDir() & "\planning" & Format(Now(), "yyyyMMddHHmmss") & ".jpg"
      bmp.Save(sFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
      clGlobal.mainform.mVirtualUI.DownloadFile(sFileName, "planning.jpg")
      bmp.Dispose() ' the clipboard branch hands bmp to the clipboard, which still reads it (Mono)
    End If

  End Sub


  Private Sub btCopyToClipboardHide_Click(sender As Object, e As EventArgs) Handles btCopyToClipboardHide.Click

    ' The scroll position is saved because refreshplanning can move it. It is restored after each
    ' refresh, so the snapshot and the view afterwards show the same rows and columns.
    Dim lLeft As Integer
    Dim lTop As Integer
    lLeft = Me.vsPlanning.LeftCol
    lTop = Me.vsPlanning.TopRow
    Call Me.refreshplanning(True)
    Me.vsPlanning.LeftCol = lLeft
    Me.vsPlanning.TopRow = lTop
    Dim bmp As New Bitmap(Me.vsPlanning.Width, Me.vsPlanning.Height)
    Dim rect As New Rectangle(0, 0, Me.vsPlanning.Width, Me.vsPlanning.Height) 'rectangle specifies the part of the control which you want to draw
    Me.vsPlanning.DrawToBitmap(bmp, rect)
    If clGlobal.VIRTUAL = False Then
      Clipboard.SetImage(bmp)
    Else
      Dim sFileName As String
      sFileName = Me.cm.GetDownloadDir() & "\planning" & Format(Now(), "yyyyMMddHHmmss") & ".jpg"
      bmp.Save(sFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
      clGlobal.mainform.mVirtualUI.DownloadFile(sFileName, "planning.jpg")
      bmp.Dispose() ' the clipboard branch hands bmp to the clipboard, which still reads it (Mono)
    End If
    Call Me.refreshplanning(False)
    Me.vsPlanning.LeftCol = lLeft
    Me.vsPlanning.TopRow = lTop
  End Sub

  Private Sub ContractVernieuwenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContractVernieuwenToolStripMenuItem.Click
    ' Action reads CurrentAction, so it must be set before the call.
    CurrentAction = Actions.Renew
    Call Action(CurrentRow, CurrentCol)
  End Sub

End Class
