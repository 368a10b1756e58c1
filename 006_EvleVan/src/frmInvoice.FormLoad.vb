' Lists the templates stored in tblinvoicesettings, shows the names of the two templates whose ids
' come from ST2(164) and ST2(186), and on closing reloads those two templates through clSetup.
' Load has to fill cbTemplates with LoadTemplateNames before getTemplateName runs, because
' getTemplateName only searches the items already in that list. GetFreeId derives the next label
' id from the Tags of the labels on Sheet.
Imports EvleVan.frmSetup
Imports JalveRix
Imports JalveRix.clGlobal
Imports System.Windows.Forms


Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Captions and tooltips change only when _ML is True. An exception stops the sequence, so
    ''' later controls keep their current text.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(2528)
                Me.mnAddtemplate.ToolTipText = _TL(2529)
                Me.mnbtSave.ToolTipText = _TL(2530)
                Me.mnbtDelete.ToolTipText = _TL(2531)
                Me.mnSetAsInvoice.ToolTipText = _TL(2532)
                Me.mnbtSetAsTicket.ToolTipText = _TL(2533)
                Me.mnbtPrint.ToolTipText = _TL(2534)
                Me.mnbtPreview.ToolTipText = _TL(2535)
                Me.mnbtAddFreeText.ToolTipText = _TL(2536)
                Me.ToolStripLabel1.Text = _TL(2537)
                Me.ToolStripLabel2.Text = _TL(2538)
                Me.ToolStripLabel3.Text = _TL(2539)
                Me.Label4.Text = _TL(2540)
                Me.Label5.Text = _TL(2541)
                Me.Label6.Text = _TL(2542)
                Me.Label7.Text = _TL(2543)
                Me.Label8.Text = _TL(2544)
                Me.chkLogo.Text = _TL(2545)
                Me.chkDetailLine.Text = _TL(2546)
                Me.chkTVA.Text = _TL(2547)
                Me.chkArticle.Text = _TL(2548)
                Me.lblDetail.Text = _TL(2549)
                Me.chkConditions.Text = _TL(2550)
                Me.Label1.Text = _TL(2551)
                Me.Label2.Text = _TL(2552)
                Me.Label3.Text = _TL(2553)
                Me.template.Text = _TL(2554)
                Me.btcancel.Text = _TL(2555)
            End If
        Catch e As Exception
            mysql.Errorhandler(e.Message, e.ToString)
        End Try
    End Sub

    Private Sub frmInvoice_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Called on every client size change, with the current WindowState.
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The merge of ToolStrip1 into Mainform.toolstrip is undone before the templates are
        ' reloaded.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)

        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open()
            Dim ST As New clSetup
            ' These are the same ST2 ids that Load uses for txtInvoicetemplate and
            ' txtTicketTemplate.
            Call ST.LoadInvoiceTemplate(dbconn, ST2(164))
            Call ST.LoadTicketTemplate(dbconn, ST2(186))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' The connection is closed only if mysql.open returned one.
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the largest label Tag on Sheet, with a floor of 1000. For example,
    ''' tags 1003 and 1010 give 1011, and no labels give 1001. If a Tag fails to convert, the loop
    ''' stops and the maximum found so far plus one is returned.
    ''' </summary>
    Private Function GetFreeId() As Integer
        GetFreeId = 1000
        Try
            For Each c As Control In Sheet.Controls
                If TypeOf (c) Is Label Then
                    If (Convert.ToInt32(CType(c, Label).Tag) > GetFreeId) Then GetFreeId = Convert.ToInt32(CType(c, Label).Tag)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        GetFreeId = GetFreeId + 1
    End Function

    Private Sub frmInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' In VIRTUAL mode the preview button is hidden and cbPrinters becomes a simple combo
            ' box.
            If VIRTUAL = True Then
                mnbtPreview.Visible = False
                cbPrinters.DropDownStyle = ComboBoxStyle.Simple
            End If


            Call Translate()

            template.Parent = Panel3
            ' vsDetail is reparented to Sheet before it is wrapped in a ResizeableControl.
            vsDetail.Parent = Sheet
            RC = New ResizeableControl(vsDetail)
            rclogo = New ResizeableControl(piclogo)

            Dim dbconn As ADODB.Connection = mysql.open
            ' The ticket name is found here too, because the list holds every template row, not
            ' only invoice templates.
            Call Me.LoadTemplateNames(dbconn, cbTemplates, ST2(164))
            txtInvoicetemplate.Text = Me.getTemplateName(ST2(164))
            txtTicketTemplate.Text = Me.getTemplateName(ST2(186))
            mysql.Close(dbconn)
            ' blnLoading is cleared only when every step before it succeeds.
            blnLoading = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Function getTemplateName(ByVal lTemplate As Integer) As String
        ' Returns "" if the list is empty or no item's id matches.
        getTemplateName = ""
        Try
            For Each l As clsLibrary.lstItem In cbTemplates.Items
                If l.GetID = lTemplate Then
                    getTemplateName = l.GetDescription
                    Exit For
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Function

    ''' <summary>
    ''' Each row with fldid 0 becomes a lstItem with fldtemplate as its id and fldvalue as its
    ''' description. lList is late-bound, so any object with Items, selectedindex and text works. A
    ''' matching row is selected, its text is copied to txtTemplates, and LoadItems runs on the same
    ''' connection while rsto is still open. If several rows match, the last one stays selected.
    ''' </summary>
    Private Sub LoadTemplateNames(ByVal dbconn As ADODB.Connection, ByVal lList As Object, ByVal lTemplate As Integer)
        Dim rsto As New ADODB.Recordset
        Try
            lList.items.clear()
            rsto.Open(" SELECT fldvalue,fldtemplate from tblinvoicesettings where fldid = 0;", dbconn)
            While rsto.EOF = False
                lList.Items.Add(New clsLibrary.lstItem(rsto.Fields("fldtemplate").Value, rsto.Fields("fldvalue").Value,))
                If lTemplate = rsto.Fields("fldtemplate").Value Then
                    lList.selectedindex = lList.Items.Count - 1
                    txtTemplates.Text = lList.text
                    LoadItems(dbconn, rsto.Fields("fldtemplate").Value)
                End If
                rsto.MoveNext()
            End While
            rsto.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' The recordset is closed here only when an exception skipped the earlier Close.
            If (rsto.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rsto.Close()
        End Try
    End Sub

End Class
