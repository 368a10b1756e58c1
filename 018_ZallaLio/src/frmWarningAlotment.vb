' Shows a grid with date, objects and alot columns that can be printed, previewed or closed. On
' load, preview is hidden when clGlobal.VIRTUAL is set, and translate then replaces the window,
' toolbar and column texts with numbered clGlobal._TL entries if clGlobal._ML is set.
Imports JalveRix

Public Class frmWarningAlotment
    Sub New()
        InitializeComponent()
        Dim cs As C1.Win.C1FlexGrid.CellStyle

        'added 2012-04-13
        cs = VS.Styles.Add("Warning")
        cs.BackColor = Color.Red
        'end added
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pv As New JalveRix.clPrintPreview()
        pv.PrintFlex(Me.VS, Me, C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol, False, Me.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pv As New JalveRix.clPrintPreview()
        ' Differs from btPrint only in the fourth argument, True here.
        pv.PrintFlex(Me.VS, Me, C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol, True, Me.Text, False)
    End Sub

    Private Sub frmWarningAlotment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If JalveRix.clGlobal.VIRTUAL = True Then
            Me.btPreview.Visible = False
        End If

        translate()

    End Sub

    Private Sub translate()
        Try

            If JalveRix.clGlobal._ML = True Then

                'title
                Me.Text = clGlobal._TL(826)

                '//buttons
                Me.btPrint.ToolTipText = clGlobal._TL(827)
                Me.btPreview.ToolTipText = clGlobal._TL(828)
                Me.ToolStripLabel1.Text = clGlobal._TL(829)

                ' Columns are looked up by name, so a missing column throws here. The handler
                ' below reports it, and the later captions stay untranslated.
                VS.Cols("date").Caption = clGlobal._TL(830)
                VS.Cols("objects").Caption = clGlobal._TL(831)
                VS.Cols("alot").Caption = clGlobal._TL(832)

            End If
        Catch ex As Exception
            Dim er As New JalveRix.clMySQL
            er.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btexit_Click(sender As System.Object, e As System.EventArgs) Handles btexit.Click
        Me.Close()
    End Sub
End Class
