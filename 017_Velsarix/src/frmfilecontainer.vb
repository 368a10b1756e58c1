' When the form loads, lists in ListBox1 every file in the database's filecontainer folder.
Imports JalveRix
Imports System.IO

Public Class frmFileContainer

    Private Sub frmFileContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dirInfo As New DirectoryInfo(clGlobal.PRESYSFOLDER & clGlobal.Database & "\filecontainer")
        Dim files() As FileInfo = dirInfo.GetFiles()
        Dim file As fileinfo
        For Each file In files
            ' Stores FileInfo objects, so each item displays its ToString text.
            Me.ListBox1.Items.Add(file)
        Next

    End Sub

End Class
