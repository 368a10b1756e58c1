' Relabels the reservation window, switches between its tabs and reacts when the embedded customer
' control changes. Translate replaces captions, tooltips and grid column headers with text looked
' up by fixed indexes. The GoTo methods each show one tab and set focus. When the customer
' changes, the form opens one database connection and ticks the criteria list items linked to that
' customer. It marks the criteria tab red when any item was ticked, checks that customer's
' existing reservations through the same connection, and then closes it.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    Private Sub Translate()
        Try

            ' Nothing is relabelled unless _ML is true, so the designer captions stay in place
            ' otherwise.
            If _ML Then
                Me.Text = _TL(1072)
                Me.mnbtNew.ToolTipText = _TL(1073)
                Me.btOpen.ToolTipText = _TL(1074) 'open
                Me.mnBTSave.ToolTipText = _TL(1075) 'save
                Me.mnbtDelete.ToolTipText = _TL(1076)
                Me.mnbtPrint.ToolTipText = _TL(1077)
                Me.mnbtPreview.ToolTipText = _TL(1078)
                Me.mnbtPrintenveloppe.ToolTipText = _TL(1080)
                Me.mnbtFiche.ToolTipText = _TL(1081)
                Me.mnbtFirst.ToolTipText = _TL(1082)
                Me.mnbtPrevious.ToolTipText = _TL(1083)
                Me.mnbtNext.ToolTipText = _TL(1084)
                Me.mnBTLast.ToolTipText = _TL(1085)
                Me.mnbtMail.ToolTipText = _TL(1086)
                Me.mnbtDefaultDocument.ToolTipText = _TL(1087)
                Me.mnbtOpendocument.ToolTipText = _TL(1088)
                Me.mnbtCustomer.ToolTipText = _TL(1089)
                Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem.Text = _TL(1090)
                Me.btReadfromCard.ToolTipText = _TL(1091)
                Me.PartnerInlezenToolStripMenuItem.Text = _TL(1092)
                Me.btPayment.ToolTipText = _TL(1093)
                Me.btPaymentForTo.ToolTipText = _TL(1094)
                Me.mnbtEnergy.ToolTipText = _TL(1095)
                Me.btAgenda.ToolTipText = _TL(1096)

                Me.optStatusIN.Text = _TL(1103)
                Me.optStatusOut.Text = _TL(1104)
                Me.Label14.Text = _TL(1105)
                Me.tbRemark.Text = _TL(1106)
                Me.tbExtra1.Text = _TL(1107)
                Me.tbExtra2.Text = _TL(1108)

                Me.Label8.Text = _TL(1118)
                Me.Label18.Text = _TL(1119)
                Me.Label10.Text = _TL(1121)
                Me.Label21.Text = _TL(1122)
                Me.Label9.Text = _TL(1123)
                Me.Label22.Text = _TL(1124)
                Me.Label19.Text = _TL(1125)
                Me.Label11.Text = _TL(1126)
                Me.chkOBJFixed.Text = "Vast"
                Me.Label12.Text = _TL(1128)
                Me.Label13.Text = _TL(1129)
                Me.Label20.Text = _TL(1130)
                Me.btCalculation.Text = _TL(1132)
                Me.Label17.Text = _TL(1133)
                Me.chkInternet.Text = _TL(1134)
                Me.btReservationnotes.Text = _TL(1135)
                Me.groupbox1.Text = _TL(1136)
                Me.Label23.Text = _TL(1137)
                Me.Label26.Text = _TL(1138)
                Me.Label30.Text = _TL(1139)
                Me.Button3.Text = _TL(1140)
                Me.Label35.Text = _TL(1141)
                ' Grid columns are looked up by key, so each key must exist in that grid's columns
                ' or an exception jumps to the Catch below.
                Me.vsOverview.Cols("reservation").Caption = _TL(1142)
                Me.vsOverview.Cols("invoice").Caption = _TL(1143)
                Me.Label27.Text = _TL(1147)
                Me.vsInvoices.Cols("invoice").Caption = _TL(1148)
                Me.vsInvoices.Cols("date").Caption = _TL(1149)
                Me.vsInvoices.Cols("total").Caption = _TL(1150)
                Me.vsInvoices.Cols("payed").Caption = _TL(1151)
                Me.Label28.Text = _TL(1152)
                Me.vsPay.Cols("date").Caption = _TL(1153)
                Me.vsPay.Cols("sum").Caption = _TL(1154)
                Me.vsPay.Cols("invoice").Caption = _TL(1155)
                Me.vsPay.Cols("method").Caption = _TL(1156)
                Me.vsPay.Cols("info").Caption = _TL(1157)
                Me.Label36.Text = _TL(1158)
                Me.vsInvoiceDetail.Cols("invoice").Caption = _TL(1159)
                Me.vsInvoiceDetail.Cols("description").Caption = _TL(1160)
                Me.vsInvoiceDetail.Cols("nights").Caption = _TL(1161)
                Me.vsInvoiceDetail.Cols("qty").Caption = _TL(1162)
                Me.vsInvoiceDetail.Cols("price").Caption = _TL(1163)
                Me.vsInvoiceDetail.Cols("sub").Caption = _TL(1164)
                Me.btRentDetect.ToolTipText = _TL(1165)
                Me.btRentAdd.ToolTipText = _TL(1166)
                Me.btRentDelete.ToolTipText = _TL(1167)
                Me.btSaveRent.ToolTipText = _TL(1168)
                Me.btrentrefresh.ToolTipText = _TL(1169)

            End If


        Catch ex As Exception
            ' A failure stops relabelling at that control, and controls set before it keep their
            ' new text.
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub GoToReservation()
        Me.C1DockingTab1.TabPages(0).Show()
        Me.cbReservationType.Focus()
    End Sub
    Private Sub GoToCalculation()
        Me.C1DockingTab1.TabPages(1).Show()
        Me.txtRemark.Focus()
    End Sub
    Private Sub GoToExtra()
        Try
            ' Showing a tab that is already selected does not change the selection, so in that
            ' case the extra data is reloaded by calling LoadExtra directly.
            If Me.C1DockingTab1.TabPages(2).IsSelected Then
                LoadExtra()
            Else
                Me.C1DockingTab1.TabPages(2).Show()
            End If
            ' As in GoToCalculation, focus ends on txtRemark whichever branch ran.
            Me.txtRemark.Focus()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0L, False, False)
        End Try
    End Sub

    Private Sub Customer1_Customer_value_changed(sender As Object, e As EventArgs) Handles Customer1.Customer_value_changed
        ' This only records that a value changed; the flag is read by other code.
        customer_changed = True
    End Sub

    Private Sub Customer1_CustomerChanged(sender As Object, e As EventArgs) Handles Customer1.CustomerChanged
        ' The event can arrive after the form has been disposed, and this check then skips the
        ' work so no disposed control is touched and no connection is opened.
        If Me.IsDisposed = False Then

            CheckCustomer()
            Dim m_cn As ADODB.Connection = mysql.open("", "", "", "", True)
            emptyCriteria()
            Dim selected As Boolean = False

            Dim m_rs As New ADODB.Recordset
            ' Each returned row holds one id linked to the current customer; a customer with no
            ' links yields no rows and leaves selected False.
            Dim m_sql As String = "select fldlinkedid from tblcustomerlinked where fldcustomerid = " & Customer1.CurrentCustomer & ";"
            m_rs.Open(m_sql, m_cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            Do While Not m_rs.EOF
                ' Each linked id is matched against the list items by GetID, only the first item
                ' with that id is ticked, and ids with no item are ignored. For example, linked
                ' ids 3 and 7 with list items 3 and 5 tick item 3 only, and selected becomes True.
                For i As Integer = 0 To lstCriteria.Items.Count - 1
                    Dim item As lstItem = lstCriteria.Items(i)
                    If item.GetID = m_rs.Fields("fldlinkedid").Value Then
                        Me.lstCriteria.SetItemChecked(i, True)
                        selected = True
                        Exit For
                    End If
                Next
                m_rs.MoveNext()
            Loop
            m_rs.Close()
            ' The red tab colours are only ever set here, never reset.
            If selected Then
                Me.tbcustomerCriteria.TabForeColor = Color.Red
                Me.tbcustomerCriteria.TabForeColorSelected = Color.Red
            End If
            ' A customer id of 0 skips the reservation check, and the open connection is passed on
            ' so the check reuses it before it is closed below.
            If Me.Customer1.CurrentCustomer <> 0 Then
                CheckExistingReservations(m_cn)
            End If

            mysql.Close(m_cn)
        End If
    End Sub

End Class
