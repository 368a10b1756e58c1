''' <summary>
''' Lets the user pick or delete a file in the filecontainer folder under PRESYSFOLDER for the
''' current Database. On load, ListBox1 is filled with the folder's files. The OK and delete
''' handlers rebuild the full path from the selected item's text.
''' </summary>
Public Class frmFileContainer

    Friend result As String = ""

    Private Sub frmFileContainer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' If the filecontainer folder is absent, GetFiles throws DirectoryNotFoundException.
        Dim di As New IO.DirectoryInfo(PRESYSFOLDER & Database & "\filecontainer")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            ListBox1.Items.Add(fi)
        Next
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' With nothing selected, result keeps its earlier value, which is empty on a fresh form,
        ' and the dialog still returns OK.
        If ListBox1.SelectedIndex >= 0 Then
            result = PRESYSFOLDER & Database & "\filecontainer\" & ListBox1.SelectedItem.ToString
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim file As String
        If ListBox1.SelectedIndex >= 0 Then
            file = ListBox1.SelectedItem.ToString
            file = PRESYSFOLDER & Database & "\filecontainer\" & file
            ' The default answer is No (Button2). The list entry is removed only after DeleteFile
            ' returns, so the list stays in step with the folder.
            If MessageBox.Show("Bestand verwijderen?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                My.Computer.FileSystem.DeleteFile(file)
                ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            End If
        End If
    End Sub

End Class
