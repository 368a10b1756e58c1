' Sets this form's button captions and toolbar tooltips from numbered entries of
' JalveRix.clGlobal._TL, and sends any failure to an error handler.
Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtVelsarixWebAccountUUID As System.Windows.Forms.TextBox

#Region "Functions & Subs"
    Private Sub translate()
        Try
            ' When _ML is false nothing is assigned, so every control keeps whatever text it
            ' already had.
            If JalveRix.clGlobal._ML Then
                btAangekomen.Text = JalveRix.clGlobal._TL(3049)
                btAangekomenBetaald.Text = JalveRix.clGlobal._TL(3051)
                btAfgewerkt.Text = JalveRix.clGlobal._TL(3057)
                btBetaald.Text = JalveRix.clGlobal._TL(3048)
                btDefinitief.Text = JalveRix.clGlobal._TL(3047)
                btVoorlopig.Text = JalveRix.clGlobal._TL(3050)
                btProspect.Text = JalveRix.clGlobal._TL(3046)
                mnbtSave.ToolTipText = JalveRix.clGlobal._TL(3054)
                mnbtPrint.ToolTipText = JalveRix.clGlobal._TL(3055)
                btOK.Text = JalveRix.clGlobal._TL(3052)
                btcancel.Text = JalveRix.clGlobal._TL(3053)
                mnbtPreview.ToolTipText = JalveRix.clGlobal._TL(3056)

                ' This caption is a fixed literal rather than a numbered _TL entry.
                Invoice.Text = "Facturen"
            End If
        Catch ex As Exception
            ' A throw in any assignment skips all later ones, and the exception goes to
            ' Errorhandler instead of propagating to the caller.
            Dim cl_mysql As New JalveRix.clMySQL
            cl_mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try

    End Sub
#End Region
End Class
