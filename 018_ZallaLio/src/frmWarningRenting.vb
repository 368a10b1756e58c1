' Shows a printable grid with date, product, qty and max columns. Construction registers a red
' "Warning" cell style. Load hides preview when clGlobal.VIRTUAL is set and then calls Translate,
' and the print and preview buttons both pass the grid and window title to
' clPrintPreview.PrintFlex.
Imports JalveRix

Public Class frmWarningRenting
    Sub New()
        InitializeComponent()
        Dim cs As C1.Win.C1FlexGrid.CellStyle

        'added 2012-04-13
        cs = vs.Styles.Add("Warning")
        cs.BackColor = Color.Red
        'end added
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pv As New JalveRix.clPrintPreview()
        pv.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol, False, Me.Text, False)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pv As New JalveRix.clPrintPreview()
        ' Passing True as the fourth argument is what makes this a preview rather than a direct
        ' print.
        pv.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol, True, Me.Text, False)
    End Sub

    Private Sub frmWarningRenting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If JalveRix.clGlobal.VIRTUAL = True Then
            Me.btPreview.Visible = False
        End If

        Translate()
    End Sub

    Private Sub Translate()

        Try

            ' When clGlobal._ML is not set, the designer texts are kept unchanged.
            If JalveRix.clGlobal._ML = True Then

                'title
                Me.Text = clGlobal._TL(835)

                '//toolbar
                Me.btPrint.ToolTipText = clGlobal._TL(836)
                Me.btPreview.ToolTipText = clGlobal._TL(837)

                'grid
                vs.Cols("date").Caption = clGlobal._TL(838)
                vs.Cols("product").Caption = clGlobal._TL(839)
                vs.Cols("qty").Caption = clGlobal._TL(840)
                vs.Cols("max").Caption = clGlobal._TL(841)

            End If

        Catch ex As Exception
            Dim er As New JalveRix.clMySQL
            er.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click

        Me.Close()

    End Sub
End Class
