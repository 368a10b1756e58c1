' Adds to the main form a list item for reservations and menu handlers that open child windows.
' Each handler creates a new form, sets its MdiParent to the main form held in
' JalveRix.clGlobal.Mainform so it opens inside that window, and shows it. ResItem holds a
' reservation's id, number, name, color and font, and its ToString gives the text a list control
' displays.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Enum DatabaseAction
        open = 1
        close = 2
        shutdown = 3
    End Enum

    Public Class ResItem
        Public Reservationid As Long = 0
        Public Reservation As String = ""
        Public _Name As String = ""
        Public _Color As Color = Nothing
        Public _font As Font

        ''' <summary>
        ''' Set only through the constructor and fixed afterwards; it decides which of name or
        ''' reservation number comes first in ToString.
        ''' </summary>
        Private _Namefirst As Boolean = False



        Public Sub New(ByVal id As Long, ByVal resnr As String, ByVal lName As String, ByVal Color As Color, ByVal Font As Font, Optional ByVal NameFirst As Boolean = False)
            Reservationid = id
            Reservation = resnr
            _Name = lName
            _Color = Color
            _font = Font
            _Namefirst = NameFirst
        End Sub

        ''' <summary>
        ''' With resnr "R1" and name "Smith", the default gives "R1  (Smith)" and NameFirst gives
        ''' "Smith  (R1)", with two spaces before the parenthesis.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Value As String = ""
            If _Namefirst Then
                Value = _Name & "  " & "(" & Reservation & ")"
            Else
                Value = Reservation & "  " & "(" & _Name & ")"
            End If
            Return Value
        End Function



    End Class

    Private Sub SleutelskaartenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SleutelskaartenToolStripMenuItem1.Click
        ' Errors while opening the window are caught and shown to the user in a message box.
        Try
            Dim _Form As New ZenneRo.frmListKeys
            _Form.MdiParent = JalveRix.clGlobal.Mainform
            _Form.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub TransactionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransactionsToolStripMenuItem.Click
        Try
            Dim _Form As New ZenneRo.frmkeytransactions
            _Form.MdiParent = JalveRix.clGlobal.Mainform
            _Form.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the two handlers above, there is no Try here, so an error while creating or showing
    ''' the form is not caught in this method.
    ''' </summary>
    Private Sub LijstVerzekeringenaktieveReserveringenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LijstVerzekeringenaktieveReserveringenToolStripMenuItem.Click
        Dim _Form As New ZenneRo.frmListingAssurance
        _Form.MdiParent = JalveRix.clGlobal.Mainform
        _Form.Show()
    End Sub

    ''' <summary>
    ''' Also has no Try.
    ''' </summary>
    Private Sub NummerplaatHerkenningToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles NummerplaatHerkenningToolStripMenuItem.Click

        Dim Form As New EvleVan.frmCarPlateRecognition
        Form.MdiParent = JalveRix.clGlobal.Mainform
        Form.Show()


    End Sub

End Class
