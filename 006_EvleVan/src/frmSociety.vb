' Shows company details (name, address, phones, fax, mobile, e-mail, tax, register and account
' numbers) in a two-column grid filled from ST3 at load, and writes edited values back both to ST3
' and to tblsettings3. AfterEdit sets blnChanged. The OK and Save buttons then open a connection
' and hand it to SaveValues, which acts only while that flag is set. Grid rows and ST3 indices are
' tied by fixed numbers in both Load and SaveValues, so a row added or moved in one must be
' matched in the other. Toolbar buttons print or preview the grid or the form.
Imports JalveRix.clGlobal
Public Class frmSociety
    ''' <summary>
    ''' Set by any grid edit and cleared by SaveValues; btOK and mnubtnSave skip saving while it is
    ''' False.
    ''' </summary>
    Private blnChanged As Boolean = False
    Private blnLogoChanged As Boolean = False
    Private mysql As New JalveRix.clMySQL
    Private cm As New JalveRix.clCommon
    Private Sub Translate()
        Try
            If _ML = True Then
                btOK.Text = _TL(2878)
                btcancel.Text = _TL(2879)
                mnubtnSave.ToolTipText = _TL(2875)
                Me.Text = _TL(2874)
                mnbtPrint.ToolTipText = _TL(2876)
                mnbtPreview.ToolTipText = _TL(2877)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' cm.MergeToolbar receives the current WindowState and ToolStrip1 on every client-size change;
    ''' the matching RevertMerge runs in FormClosing.
    ''' </summary>
    Private Sub frmSociety_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmSociety_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ToolStripManager.RevertMerge undoes a merge of ToolStrip1 into the main form's
        ' toolstrip, so that toolbar does not keep this form's buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmSociety_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With VIRTUAL set, only the preview split button is hidden; the print button stays.
        If VIRTUAL = True Then
            mnbtPreview.Visible = False
        End If
        Translate()
        With vsSetup
            ' Redraw stays off while rows are added, so the grid paints once at the end instead of
            ' once per row.
            .Redraw = False
            ' Keeps only the header row, so the first AddItem becomes row 1; SaveValues reads rows
            ' by that numbering.
            .Rows.Count = 1
            .SetData(0, 0, IIf(_ML = True, _TL(3075), "Gegeven"))
            .SetData(0, 1, IIf(_ML = True, _TL(3076), "Waarde"))

            ' AddItem splits on vbTab, putting the label in column 0 and the current ST3 text in
            ' column 1. When _ML is False the Dutch fallback label is used instead of the _TL
            ' caption.
            .AddItem(IIf(_ML = True, _TL(2880), "Onderneming") & vbTab & ST3(3))
            .AddItem(IIf(_ML = True, _TL(2881), "Adres") & vbTab & ST3(4))
            .AddItem(IIf(_ML = True, _TL(2882), "Postcode") & vbTab & ST3(5))
            .AddItem(IIf(_ML = True, _TL(2883), "Woonplaats") & vbTab & ST3(6))
            .AddItem(IIf(_ML = True, _TL(2884), "Land") & vbTab & ST3(7))
            ' Only the two phone rows append " 1" or " 2" after the label, even after a _TL
            ' caption; the other numbered rows carry the digit inside the fallback text.
            .AddItem(IIf(_ML = True, _TL(2885), "Telefoon") & " 1" & vbTab & ST3(8))
            .AddItem(IIf(_ML = True, _TL(2886), "Telefoon") & " 2" & vbTab & ST3(9))
            .AddItem(IIf(_ML = True, _TL(2887), "Fax 1") & vbTab & ST3(10))
            .AddItem(IIf(_ML = True, _TL(2888), "Fax 2") & vbTab & ST3(11))
            .AddItem(IIf(_ML = True, _TL(2889), "GSM 1") & vbTab & ST3(12))
            .AddItem(IIf(_ML = True, _TL(2890), "GSM 2") & vbTab & ST3(13))
            .AddItem(IIf(_ML = True, _TL(2891), "E-mail 1") & vbTab & ST3(14))
            .AddItem(IIf(_ML = True, _TL(2892), "E-mail 2") & vbTab & ST3(15))
            .AddItem(IIf(_ML = True, _TL(2893), "E-mail 3") & vbTab & ST3(16))
            'BTW nr.
            .AddItem(IIf(_ML = True, _TL(2894), "BTW nr") & vbTab & ST3(17))
            ' ST3 indices 18 and 20 are not shown: after row 15 (index 17), row 16 shows index 19
            ' and rows 17 to 21 show indices 21 to 25.
            .AddItem(IIf(_ML = True, _TL(2895), "Handels register") & vbTab & ST3(19))
            .AddItem(IIf(_ML = True, _TL(2896), "Rekening 1") & vbTab & ST3(21))
            .AddItem(IIf(_ML = True, _TL(2897), "Rekening 2") & vbTab & ST3(22))
            .AddItem(IIf(_ML = True, _TL(2898), "Rekening 3") & vbTab & ST3(23))
            .AddItem(IIf(_ML = True, _TL(2899), "Rekening 4") & vbTab & ST3(24))
            .AddItem(IIf(_ML = True, _TL(2900), "Rekening 5") & vbTab & ST3(25))
            ' Column 1 holds free text of any length, so it is left-aligned.
            .Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Redraw = True
        End With
    End Sub


    Private Sub vsSetup_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsSetup.AfterEdit
        blnChanged = True
    End Sub
    ''' <summary>
    ''' Reads column 1 of rows 1 to 21 back with GetDataDisplay, stores each text in ST3 and writes
    ''' it as a tblsettings3 row with fldterminal 0. Row r maps to index r+2 up to row 15, row 16
    ''' maps to 19, and rows 17 to 21 map to r+4; for example, row 17 "Rekening 1" lands in ST3(21).
    ''' Callers open the connection and close it afterwards.
    ''' </summary>
    Private Sub SaveValues(ByVal dbconn As ADODB.Connection)
        If blnChanged = True Then
            Try
                With vsSetup
                    ST3(3) = .GetDataDisplay(1, 1)
                    ' Backslashes are doubled before quotes get a backslash; the reverse order
                    ' would double the backslash just added. For example, O'Neil\x becomes
                    ' O\'Neil\\x. MySQL REPLACE INTO deletes a row clashing on a primary or unique
                    ' key before inserting, so repeated saves of a matching key do not add rows.
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 3 & ",0,'" & ST3(3).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(4) = .GetDataDisplay(2, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 4 & ",0,'" & ST3(4).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(5) = .GetDataDisplay(3, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 5 & ",0,'" & ST3(5).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(6) = .GetDataDisplay(4, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 6 & ",0,'" & ST3(6).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(7) = .GetDataDisplay(5, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 7 & ",0,'" & ST3(7).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(8) = .GetDataDisplay(6, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 8 & ",0,'" & ST3(8).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(9) = .GetDataDisplay(7, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 9 & ",0,'" & ST3(9).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(10) = .GetDataDisplay(8, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 10 & ",0,'" & ST3(10).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(11) = .GetDataDisplay(9, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 11 & ",0,'" & ST3(11).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(12) = .GetDataDisplay(10, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 12 & ",0,'" & ST3(12).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(13) = .GetDataDisplay(11, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 13 & ",0,'" & ST3(13).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(14) = .GetDataDisplay(12, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 14 & ",0,'" & ST3(14).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(15) = .GetDataDisplay(13, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 15 & ",0,'" & ST3(15).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(16) = .GetDataDisplay(14, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 16 & ",0,'" & ST3(16).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(17) = .GetDataDisplay(15, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 17 & ",0,'" & ST3(17).Replace("\", "\\").Replace("'", "\'") & "');")
                    ' From here the index no longer follows the row number: grid row 16 is stored
                    ' as index 19.
                    ST3(19) = .GetDataDisplay(16, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 19 & ",0,'" & ST3(19).Replace("\", "\\").Replace("'", "\'") & "');")
                    ' Rows 17 to 21 go to indices 21 to 25, matching the load order.
                    ST3(21) = .GetDataDisplay(17, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 21 & ",0,'" & ST3(21).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(22) = .GetDataDisplay(18, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 22 & ",0,'" & ST3(22).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(23) = .GetDataDisplay(19, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 23 & ",0,'" & ST3(23).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(24) = .GetDataDisplay(20, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 24 & ",0,'" & ST3(24).Replace("\", "\\").Replace("'", "\'") & "');")
                    ST3(25) = .GetDataDisplay(21, 1)
                    dbconn.Execute(" REPLACE INTO tblsettings3 (fldid,fldterminal,fldvalue)values(" & 25 & ",0,'" & ST3(25).Replace("\", "\\").Replace("'", "\'") & "');")

                End With

            Catch ex As Exception
                ' A failure skips the remaining rows, while ST3 entries assigned before it keep
                ' their new values.
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
            End Try
            ' Cleared outside the Try, so it resets even after an error; a further Save then
            ' writes nothing until the next edit.
            blnChanged = False
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Try
            ' The connection is opened even without edits; if opening throws, the Catch runs and
            ' the form stays open.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            If blnChanged = True Then
                Call SaveValues(dbconn)
            End If
            mysql.Close(dbconn)
            ' Reached only after the connection has been closed without an exception.
            Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub mnubtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubtnSave.Click
        Try
            ' Same sequence as OK but the form stays open, so further edits can be saved again.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            If blnChanged = True Then
                Call SaveValues(dbconn)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub mnuItemPreviewScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemPreviewScreen.Click
        Dim printpre As New JalveRix.clPrintPreview
        ' Prints the whole form through PrintForm rather than only the grid.
        printpre.PrintForm(Me, True)
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPreview.ButtonClick
        Dim printpre As New JalveRix.clPrintPreview
        ' Uses the same arguments as the print button, so preview and print produce the same grid
        ' output with this form's title.
        printpre.PrintFlex(vsSetup, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)

    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        Dim printpre As New JalveRix.clPrintPreview
        ' Identical to the preview split button's call; both pass ParentForm and the form caption.
        printpre.PrintFlex(vsSetup, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
End Class
