' Defines a Windows form whose Load event handler runs no code.
Imports ADODB

Public Class frmValvaDexActionList

    Private Sub frmValvaDexActionList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
