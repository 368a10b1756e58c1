' Relabels the calculation control when _ML is set, assigning the string that _TL returns for each
' numeric id to column captions of vs, a label, toolbar tooltips and menu item texts. A failure
' during relabelling goes to mysql.Errorhandler, and the control keeps running. The events are
' declared here, but nothing in this code raises them.
Imports JalveRix.clGlobal
Imports JalveRix.clSystem
Imports JalveRix.clMySQL
Imports ZallaLio.clEncryption
Imports JalveRix

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    Public Event TotalChanged As EventHandler
    Public Event PriceChanged As EventHandler
    Public Event PayTermChanged As EventHandler
    Public Event SaveReservation As EventHandler
    Public Event InvoiceMade As EventHandler
    Public Event CalculateDiscount As EventHandler

#Region "Translate"

    ''' <summary>
    ''' Translate all text
    ''' </summary>
    Private Sub translate()
        ' One Try wraps every assignment, so an exception at any step skips all the assignments
        ' after it, and the earlier ones stay applied.
        Try
            ' When _ML is false, nothing is assigned and the existing texts stay as they are.
            If _ML Then
                'translate column headers
                vs.Cols("article").Caption = _TL(2092)
                vs.Cols("description").Caption = _TL(2093)
                vs.Cols("nights").Caption = _TL(2094)
                vs.Cols("qty").Caption = _TL(2095)
                vs.Cols("price").Caption = _TL(2096)
                vs.Cols("sub").Caption = _TL(2097)
                vs.Cols("tva").Caption = _TL(2098)

                'translate label
                Label1.Text = _TL(2099)

                'translate tooltips
                btNew.ToolTipText = _TL(2100)
                ' Ids run one after another in the order of assignment, from 2092 for "article" up
                ' to 2120, so inserting an item here means choosing its own id.
                btSave.ToolTipText = _TL(2101)
                btDelete.ToolTipText = _TL(2102)
                AlleCommentaarVerwijderenToolStripMenuItem.Text = _TL(2103)
                Subotaal0VerwijderenToolStripMenuItem.Text = _TL(2104)
                AlleLijnenVerwijderenToolStripMenuItem.Text = _TL(2105)
                btAddProduct.ToolTipText = _TL(2106)
                btAddComment.ToolTipText = _TL(2107)
                btAnnulation.ToolTipText = _TL(2108)
                btDetectRent.ToolTipText = _TL(2109)
                ToolStripDropDownButton1.ToolTipText = _TL(2110)
                btTransfert.ToolTipText = _TL(2111)
                TransfererenNaarKlantToolStripMenuItem.Text = _TL(2112)
                TransfererNaarReservatieToolStripMenuItem.Text = _TL(2113)
                btDocument.ToolTipText = _TL(2114)
                btTicket.ToolTipText = _TL(2115)
                ' Unlike its sibling menu items, this item receives a ToolTipText, so its visible
                ' Text is left unchanged.
                FactuurToolStripMenuItem.ToolTipText = _TL(2116)
                FactuurVoorTouroperatorToolStripMenuItem.Text = _TL(2117)
                VoorschotFactuurToolStripMenuItem.Text = _TL(2118)
                FactuurVervangenToolStripMenuItem.Text = _TL(2119)
                ToevoegenAanFactuurToolStripMenuItem.Text = _TL(2120)
                ' This id, 3184, falls outside the consecutive 2092–2120 range used above.
                FactuurVoorBedrijfToolStripMenuItem.Text = _TL(3184)
            End If
        Catch ex As Exception
            ' The message and the full exception text are both passed on, and every other argument
            ' is fixed.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub

#End Region

End Class
