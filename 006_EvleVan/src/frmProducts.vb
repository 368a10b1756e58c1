' Maintains the product list in an editable grid: it loads tblproducts rows filtered by a product
' category and a description prefix, lets the user edit, hide or add rows, and writes everything
' back in one save. Per-row language descriptions and five analytical keys live in grid columns
' and are mirrored into side text boxes and combos. SetTranslation and SetKey copy a row into
' those controls, and GetTranslation and getKey copy them back, so a row change must write the old
' row before reading the new one. SaveValues turns visible rows into inserts or batched REPLACE
' statements and hidden rows into soft deletes, converting display values such as type captions,
' function names and TVA rates back to stored codes. The field currentproduct tracks the selected
' saved product and gates picture selection, loading and deletion in the directory ST3(128).
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmProducts
    ''' <summary>
    ''' Helper that opens and closes the connections, reads generated ids and reports errors for
    ''' this form.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Helper for register settings, toolbar merging, price conversion, the main progress bar and
    ''' picture paths.
    ''' </summary>
    Dim CM As New clCommon
    ''' <summary>
    ''' Captions for the stored fldtype codes 0, 1 and 2, indexed by code. LoadProducts turns a code
    ''' into its caption, and SaveValues compares the cell text with these captions to get the code
    ''' back, so the order here must match those codes.
    ''' </summary>
    Dim Presystype() As String = {IIf(_ML, _TL(2859), "Normaal"), IIf(_ML, _TL(2860), "Waarborg"), IIf(_ML, _TL(2861), "Verkoop")}
    ''' <summary>
    ''' Product id of the selected grid row, or 0 when no saved row is selected; the picture buttons
    ''' do nothing while it is 0.
    ''' </summary>
    Dim currentproduct As Long = 0
    ''' <summary>
    ''' Id and description pairs for the fldfunction column, filled in frmProducts_Load. The grid
    ''' shows descriptions and SaveValues maps them back to ids by text, so a duplicate description
    ''' would map to the first matching id.
    ''' </summary>
    Dim lstfunctions As New List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' Replaces captions, tooltips and grid headers with _TL texts when _ML is set; otherwise the
    ''' designer texts stay. It runs before setMenu in frmProducts_Load, so the column menu items,
    ''' and the register keys they use, are built from the translated captions.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                'Form
                Me.Text = _TL(2826)
                'Toolbar
                Me.btSave.ToolTipText = _TL(2827)
                Me.btDelete.ToolTipText = _TL(2828)
                Me.btPrint.ToolTipText = _TL(2829)
                Me.btPreview.ToolTipText = _TL(2830)
                Me.btExport.ToolTipText = _TL(2831)
                Me.lblTypes.Tag = _TL(2832)
                Me.ToolStripLabel1.Text = _TL(2833)
                Me.btColumn.ToolTipText = _TL(2834)

                'Grid
                Me.vsProducts.Cols.Item("fldarticlenr").Caption = _TL(2835)
                Me.vsProducts.Cols.Item("flddescription").Caption = _TL(2836)
                Me.vsProducts.Cols.Item("fldshortname").Caption = _TL(2837)
                Me.vsProducts.Cols.Item("flddefaultprice").Caption = _TL(2838)
                Me.vsProducts.Cols.Item("fldtva").Caption = _TL(2839)
                Me.vsProducts.Cols.Item("fldaccount").Caption = _TL(2840)
                Me.vsProducts.Cols.Item("flddiscount").Caption = _TL(2841)
                Me.vsProducts.Cols.Item("fldinsurrance").Caption = _TL(2842)
                Me.vsProducts.Cols.Item("rent").Caption = _TL(2843)
                Me.vsProducts.Cols.Item("fldtype").Caption = _TL(2844)
                Me.vsProducts.Cols.Item("fldgroup").Caption = _TL(2845)

                Me.ProductTranslation.Text = _TL(2846)
                Me.Label1.Text = _TL(2847)
                Me.Label2.Text = _TL(2848)
                Me.Label3.Text = _TL(2849)
                Me.Label4.Text = _TL(2850)

                Me.Label5.Text = _TL(2852)
                Me.Label6.Text = _TL(2853)
                Me.Label7.Text = _TL(2854)
                Me.Label8.Text = _TL(2855)
                Me.Label9.Text = _TL(2856)

                Me.btok.Text = _TL(2857)
                Me.btcancel.Text = _TL(2858)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one checkable drop-down item under btColumn for each grid column from index 2 to
    ''' Count - 8, which leaves the leading and trailing columns out of the menu. Each item's
    ''' checked state is read from the register under the column caption, with default 1 (shown),
    ''' and is also applied to the column. The column index is kept in Tag for ColumnChanged.
    ''' </summary>
    Private Sub setMenu()
        Dim i As Integer = 0
        ' With 30 grid columns, this covers indexes 2 through 22.
        For i = 2 To vsProducts.Cols.Count - 8
            column = New ToolStripMenuItem(vsProducts.Cols(i).Caption)
            column.CheckOnClick = True
            Dim bChecked As Boolean = CM.GetRegister(Me.Name, vsProducts.Cols(i).Caption, 1)
            column.Checked = bChecked
            vsProducts.Cols(i).Visible = bChecked
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub
    ''' <summary>
    ''' Shows or hides the column stored in the item's Tag and saves the new state under the item
    ''' text. That text is the caption setMenu read the setting with, so the choice survives a
    ''' restart as long as the caption stays the same.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As EventArgs) Handles column.Click
        Dim check As Boolean = CType(sender, ToolStripMenuItem).Checked
        Me.vsProducts.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = check
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, check)
    End Sub
    ''' <summary>
    ''' Runs on each client size change, which includes maximising and restoring, so the toolbar
    ''' merge follows the window state.
    ''' </summary>
    Private Sub frmProducts_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub
    ''' <summary>
    ''' Undoes the toolbar merge into Mainform.toolstrip, so the main toolbar does not keep this
    ''' form's buttons after it closes.
    ''' </summary>
    Private Sub frmProducts_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    ''' <summary>
    ''' Sets up combo lists, captions and the column menu, then selects the saved category. Setting
    ''' cbTypes.SelectedIndex raises SelectedIndexChanged, and that event triggers the first
    ''' ShowProducts and so the first data load.
    ''' </summary>
    Private Sub frmProducts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstfunctions.Add(New clsLibrary.lstItem(0, "-", "", 0))
        ' When ST1(240) is off, the list holds only ids 0 and 2, so a stored row with fldfunction
        ' 1 shows as "-" in LoadProducts and is written back as 0 by SaveValues.
        If ST1(240) Then lstfunctions.Add(New clsLibrary.lstItem(1, "CAT-zwembad", "", 0))
        lstfunctions.Add(New clsLibrary.lstItem(2, "ValvaDex Opwaarding", "", 0))
        ' Joins the descriptions into the ComboList with "|" between them, adding a separator only
        ' when the list already has text. Starting from an empty list with two items, this gives
        ' "-|ValvaDex Opwaarding".
        For Each item As clsLibrary.lstItem In lstfunctions
            If Me.vsProducts.Cols.Item("fldfunction").ComboList.Length > 0 Then Me.vsProducts.Cols.Item("fldfunction").ComboList += "|"
            Me.vsProducts.Cols.Item("fldfunction").ComboList += item.GetDescription
        Next
        If VIRTUAL Then btPreview.Visible = False
        Translate()
        Me.vsProducts.Styles.Alternate.BackColor = Color.LightYellow
        ' Item order gives the index passed to LoadProducts as lType: 0 is Presys (fldtype 0 to
        ' 2), 1 is Cassys (fldtype 3) and 2 is Shop (fldtype 4).
        Me.cbTypes.Items.Add("Presys")
        Me.cbTypes.Items.Add("Cassys")
        Me.cbTypes.Items.Add("Shop")
        Me.cbTypes.SelectedIndex = CM.GetRegister("frmproducts", "producttype", 0)

        Me.txtTypes.Text = Me.cbTypes.Text
        Me.vsProducts.Cols.Item("fldtype").ComboList = Presystype(0) + "|" + Presystype(1) + "|" + Presystype(2)
        ' The rate editor offers TVA(1) to TVA(5); TVA(0) is not listed, although getTVAID also
        ' searches index 0.
        Me.vsProducts.Cols.Item("fldtva").ComboList = TVA(1) & "|" & TVA(2) & "|" & TVA(3) & "|" & TVA(4) & "|" & TVA(5)
        ' ST1(4) selects whether the grid shows prices excluding TVA. LoadProducts and SaveValues
        ' convert prices on the same flag, so this label matches the values shown.
        If ST1(4) Then
            Me.ToolStripLabel1.Text = IIf(_ML, _TL(2862), "Prijzen excl. BTW !!")
        Else
            ToolStripLabel1.Text = IIf(_ML, _TL(2863), "Prijzen incl. BTW !!")
        End If
        setMenu()
        ' The fld3cxcode column is shown only when ST1(257) is set.
        vsProducts.Cols("fld3cxcode").Visible = ST1(257)
        vsProducts.Rows(0).AllowMerging = True
    End Sub

    ''' <summary>
    ''' Fills the fldgroup combo with the distinct groups from tblproducts in sort order. Each value
    ''' gets a leading "|", so groups A and B give "|A|B", a list that starts with a separator. A
    ''' null group adds an empty entry, because &amp; turns a null field into an empty string.
    ''' </summary>
    Private Sub SetGroups(ByVal dbconn As ADODB.Connection)
        Try
            Dim sSQL As String = " SELECT fldgroup from tblproducts GROUP BY fldgroup ORDER BY fldgroup;"
            Dim rs As New ADODB.Recordset
            Dim sgroup As String = ""
            rs.Open(sSQL, dbconn)
            Do Until rs.EOF
                sgroup += "|" & rs.Fields("fldgroup").Value
                rs.MoveNext()
            Loop
            rs.Close()
            Me.vsProducts.Cols.Item("fldgroup").ComboList = sgroup
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Changing the category reloads the grid, so grid edits that were not saved are replaced.
    ''' </summary>
    Private Sub cbTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTypes.SelectedIndexChanged
        ShowProducts()
    End Sub
    ''' <summary>
    ''' Stores the chosen category in the register before loading, then opens a connection just for
    ''' LoadProducts and closes it afterwards.
    ''' </summary>
    Public Sub ShowProducts()
        Try
            CM.SaveRegister("frmproducts", "producttype", cbTypes.SelectedIndex)
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadProducts(dbconn, cbTypes.SelectedIndex)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Refills the grid from tblproducts for category lType and the prefix in txtSearch, converting
    ''' stored codes into the display values the editors use. SaveValues expects exactly these
    ''' display forms back: TVA rates, type captions, function descriptions and Boolean flags.
    ''' </summary>
    Public Sub LoadProducts(ByVal dbconn As ADODB.Connection, ByVal lType As Long)
        Try
            Dim searchtext As String = Me.txtSearch.Text
            ' The group combo is rebuilt first, so groups added by the last save are offered.
            SetGroups(dbconn)
            Dim swhere As String = ""
            ' Clears cell contents below the header from column 1 onward; the row count is set
            ' further down from the record count.
            Me.vsProducts.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 1, Me.vsProducts.Rows.Count - 1, Me.vsProducts.Cols.Count - 1)
            vsProducts.Row = 0
            ' New-row handling is off while rows are rewritten and is turned back on at the end,
            ' which adds the empty row for new products after the loaded ones.
            vsProducts.AllowAddNew = False
            ' Category 0 shows fldtype 0, 1 or 2 and keeps the type column visible for editing.
            ' Categories 1 and 2 filter on a single code, so the column is hidden. Any other lType
            ' adds no type filter.
            If lType = 0 Then
                Me.vsProducts.Cols.Item("fldtype").Visible = True
                swhere = " AND (fldtype = " & 0 & " OR fldtype = " & 1 & " Or fldtype = " & 2 & ") "
            ElseIf lType = 1 Then
                Me.vsProducts.Cols.Item("fldtype").Visible = False
                swhere = " AND fldtype = " & 3 & " "
            ElseIf lType = 2 Then
                Me.vsProducts.Cols.Item("fldtype").Visible = False
                swhere = " AND fldtype = " & 4 & " "
            End If
            ' Five scalar subqueries pull the analytical keys of each product; a product without a
            ' tblproductsanalytical row gets nulls there.
            Dim ssql As String = " SELECT fldproductid,fldarticlenr,fldaccount,flddescription,flddefaultprice,fldtva,flddiscount,fldinsurrance,fldshortname,flddescnl,flddescfr,flddescen,flddescdu,fldtype,fldgroup,fldqtyextra,fldextradescription,fld3cxcode,fldsales,fldbetweenrent,fldfunction"
            ssql += ",(select fldkey1 from tblproductsanalytical where tblproducts.fldproductid = tblproductsanalytical.fldproductid) as fldkey1"
            ssql += ",(select fldkey2 from tblproductsanalytical where tblproducts.fldproductid = tblproductsanalytical.fldproductid) as fldkey2"
            ssql += ",(select fldkey3 from tblproductsanalytical where tblproducts.fldproductid = tblproductsanalytical.fldproductid) as fldkey3"
            ssql += ",(select fldkey4 from tblproductsanalytical where tblproducts.fldproductid = tblproductsanalytical.fldproductid) as fldkey4"
            ssql += ",(select fldkey5 from tblproductsanalytical where tblproducts.fldproductid = tblproductsanalytical.fldproductid) as fldkey5"
            ssql += " from tblproducts WHERE flddeleted = 0 " & swhere

            ' Prefix search on flddescription. Backslashes are doubled before quotes are escaped,
            ' so O'Brien becomes O\'Brien, and the backslash added for the quote is not doubled
            ' again.
            If searchtext.Length > 0 Then
                ssql += " and flddescription like '" & searchtext.Replace("\", "\\").Replace("'", "\'") & "%'"
            End If
            ssql += " ORDER BY flddescription;"
            Dim rs As New ADODB.Recordset
            rs.Open(ssql, dbconn)
            vsProducts.Redraw = False
            ' The grid is sized from RecordCount before filling, and the loop then writes one row
            ' per record, starting at the first non-fixed row.
            vsProducts.Rows.Count = vsProducts.Rows.Fixed + rs.RecordCount
            Dim i As Integer = vsProducts.Rows.Fixed
            Do Until rs.EOF
                Me.vsProducts(i, "fldproductid") = rs.Fields("fldproductid").Value
                vsProducts(i, "fldarticlenr") = rs.Fields("fldarticlenr").Value
                vsProducts(i, "flddescription") = rs.Fields("flddescription").Value
                Me.vsProducts(i, "flddescnl") = rs.Fields("flddescnl").Value
                vsProducts(i, "flddescfr") = rs.Fields("flddescfr").Value
                vsProducts(i, "flddescen") = rs.Fields("flddescen").Value
                vsProducts(i, "flddescdu") = rs.Fields("flddescdu").Value
                vsProducts(i, "fldshortname") = rs.Fields("fldshortname").Value
                ' Numeric flags become Booleans: 0 gives False and any other value gives True.
                ' SaveValues writes them back as 0 or 1.
                vsProducts(i, "fldsales") = IIf(rs.Fields("fldsales").Value = 0, False, True)
                Me.vsProducts(i, "extradescription") = rs.Fields("fldextradescription").Value
                ' With ST1(4) set, the stored price is shown excluding TVA at the rate of the
                ' product's fldtva index. SaveValues reverses this with CM.CalcInclTVA before
                ' writing.
                If ST1(4) Then
                    vsProducts(i, "flddefaultprice") = CM.CalcExclTVA(rs.Fields("flddefaultprice").Value, TVA(rs.Fields("fldtva").Value))
                Else
                    vsProducts(i, "flddefaultprice") = rs.Fields("flddefaultprice").Value
                End If
                ' fldtva holds an index into TVA, while the grid shows the rate itself. An index
                ' for which TVA throws falls back to TVA(5).
                Try
                    vsProducts(i, "fldtva") = TVA(rs.Fields("fldtva").Value)
                Catch ex As Exception
                    vsProducts(i, "fldtva") = TVA(5)
                End Try
                vsProducts(i, "fldaccount") = rs.Fields("fldaccount").Value
                vsProducts(i, "flddiscount") = IIf(rs.Fields("flddiscount").Value = 0, False, True)
                vsProducts(i, "fldinsurrance") = IIf(rs.Fields("fldinsurrance").Value = 0, False, True)
                ' The type caption is filled only for category 0; for the other categories the
                ' cell stays empty, and SaveValues writes the category's own code.
                If lType = 0 Then
                    vsProducts(i, "fldtype") = Presystype(rs.Fields("fldtype").Value)
                End If
                ' Concatenating with an empty string turns a null field into an empty string,
                ' because VB's & treats DBNull as empty.
                vsProducts(i, "fldkey1") = "" & rs.Fields("fldkey1").Value
                vsProducts(i, "fldkey2") = "" & rs.Fields("fldkey2").Value
                vsProducts(i, "fldkey3") = "" & rs.Fields("fldkey3").Value
                vsProducts(i, "fldkey4") = "" & rs.Fields("fldkey4").Value
                vsProducts(i, "fldkey5") = "" & rs.Fields("fldkey5").Value
                vsProducts(i, "fldgroup") = "" & rs.Fields("fldgroup").Value
                vsProducts(i, "rent") = rs.Fields("fldqtyextra").Value
                vsProducts(i, "fldbetweenrent") = rs.Fields("fldbetweenrent").Value
                ' Function ids with no entry in lstfunctions show as "-", which SaveValues maps
                ' back to id 0.
                Dim sfunction As String = "-"
                For Each items As clsLibrary.lstItem In lstfunctions
                    If items.GetID = rs.Fields("fldfunction").Value Then
                        sfunction = items.GetDescription
                        Exit For
                    End If
                Next
                vsProducts(i, "fldfunction") = sfunction
                vsProducts(i, "fld3cxcode") = rs.Fields("fld3cxcode").Value
                i += 1
                rs.MoveNext()
            Loop
            rs.Close()
            Me.vsProducts.AutoSizeCols(1)
            vsProducts.AllowAddNew = True
            Me.vsProducts.Redraw = True
            ' Loads the side controls for the current row; the lRow > 0 guard in both methods
            ' skips the header row.
            SetTranslation(vsProducts.Row)
            SetKey(vsProducts.Row)
            ' After a reload no product is selected for pictures until the user moves to a row,
            ' which AfterRowColChange handles.
            currentproduct = 0
            PictureBox1.Image = Nothing
            Me.txtExtraDesciption.Text = ""
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the row's language columns and extra description into the text boxes. Row 0 is the
    ''' header and is ignored.
    ''' </summary>
    Private Sub SetTranslation(ByVal lRow As Integer)
        Try
            If lRow > 0 Then
                Me.txtDutch.Text = vsProducts(lRow, "flddescnl")
                txtFrench.Text = vsProducts(lRow, "flddescfr")
                txtEnglish.Text = vsProducts(lRow, "flddescen")
                txtGerman.Text = vsProducts(lRow, "flddescdu")
                Me.txtExtraDesciption.Text = vsProducts(lRow, "extradescription")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the text boxes back into row lRow. An empty language box leaves its cell unchanged,
    ''' so clearing a box does not clear a stored translation. The extra description is copied even
    ''' when it is empty.
    ''' </summary>
    Private Sub GetTranslation(ByVal lRow As Integer)
        Try
            If lRow > 0 Then
                If Me.txtDutch.Text.Length <> 0 Then
                    vsProducts(lRow, "flddescnl") = Me.txtDutch.Text
                End If
                If txtFrench.Text.Length <> 0 Then
                    vsProducts(lRow, "flddescfr") = txtFrench.Text
                End If
                If Me.txtEnglish.Text.Length <> 0 Then
                    vsProducts(lRow, "flddescen") = txtEnglish.Text
                End If
                If txtGerman.Text.Length <> 0 Then
                    vsProducts(lRow, "flddescdu") = txtGerman.Text
                End If
                vsProducts(lRow, "extradescription") = txtExtraDesciption.Text
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "Row = " & Str(lRow), 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the five key combos from the row's key columns; the header row is ignored.
    ''' </summary>
    Private Sub SetKey(ByVal lrow As Integer)
        Try
            If lrow > 0 Then
                Me.cbKey1.Text = vsProducts(lrow, "fldkey1")
                cbKey2.Text = vsProducts(lrow, "fldkey2")
                cbKey3.Text = vsProducts(lrow, "fldkey3")
                cbkey4.Text = vsProducts(lrow, "fldkey4")
                cbKey5.Text = vsProducts(lrow, "fldkey5")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the key combos back into row lrow. As with the translations, an empty combo leaves
    ''' the stored key unchanged.
    ''' </summary>
    Private Sub getKey(ByVal lrow As Integer)
        Try
            If lrow > 0 Then
                If cbKey1.Text.Length <> 0 Then
                    Me.vsProducts(lrow, "fldkey1") = Me.cbKey1.Text
                End If
                If Me.cbKey2.Text.Length <> 0 Then
                    Me.vsProducts(lrow, "fldkey2") = Me.cbKey2.Text
                End If
                If Me.cbKey3.Text.Length <> 0 Then
                    Me.vsProducts(lrow, "fldkey3") = cbKey3.Text
                End If
                If cbkey4.Text.Length <> 0 Then
                    Me.vsProducts(lrow, "fldkey4") = cbkey4.Text
                End If
                If Me.cbKey5.Text.Length <> 0 Then
                    Me.vsProducts(lrow, "fldkey5") = cbKey5.Text
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' After the main description is edited, each empty language box is filled with it. The boxes
    ''' reach the grid later through GetTranslation, on a row change or a save. Editing a language
    ''' column directly reloads the boxes so they show the new cell value.
    ''' </summary>
    Private Sub vsProducts_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsProducts.AfterEdit
        If Me.vsProducts.Cols(e.Col).Name = "flddescription" Then
            If Me.txtDutch.Text.Length = 0 Then Me.txtDutch.Text = Me.vsProducts(e.Row, e.Col)
            If Me.txtFrench.Text.Length = 0 Then Me.txtFrench.Text = Me.vsProducts(e.Row, e.Col)
            If Me.txtEnglish.Text.Length = 0 Then txtEnglish.Text = Me.vsProducts(e.Row, e.Col)
            If Me.txtGerman.Text.Length = 0 Then Me.txtGerman.Text = Me.vsProducts(e.Row, e.Col)
        ElseIf Me.vsProducts.Cols(e.Col).Name = "flddescnl" Or Me.vsProducts.Cols(e.Col).Name = "flddescfr" Or Me.vsProducts.Cols(e.Col).Name = "flddescen" Or Me.vsProducts.Cols(e.Col).Name = "flddescdu" Then
            SetTranslation(e.Row)
        End If
        Me.vsProducts.AutoSizeCols()
    End Sub
    ''' <summary>
    ''' Order matters here: the old row's boxes and key combos are written back before the new row's
    ''' values are loaded into them, otherwise the edits would be overwritten. The old row index is
    ''' checked against Rows.Count before GetTranslation, because it can point past the end after
    ''' the grid shrinks on a reload.
    ''' </summary>
    Private Sub vsProducts_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsProducts.AfterRowColChange
        If Me.vsProducts.Rows.Count > 1 Then
            If e.OldRange.r1 < Me.vsProducts.Rows.Count Then GetTranslation(e.OldRange.r1)
            SetTranslation(e.NewRange.r1)
            getKey(e.OldRange.r1)
            SetKey(e.NewRange.r1)
            ' A row without a numeric id, such as a new unsaved row, sets currentproduct to 0 and
            ' clears the picture.
            If IsNumeric(Me.vsProducts(e.NewRange.r1, "fldproductid")) Then
                currentproduct = Me.vsProducts(e.NewRange.r1, "fldproductid")
                Loadpicture(currentproduct)
            Else
                currentproduct = 0
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a TVA rate back to its index by scanning TVA(0) to TVA(5) and returning the first
    ''' match; a rate not in the table returns 1. If the cell holds the value of TVA(3), for
    ''' example, 3 is stored in fldtva.
    ''' </summary>
    Private Function getTVAID(ByVal lValue As Integer) As Byte
        Dim bNumber As Byte = 1
        For i As Byte = 0 To 5
            If lValue = TVA(i) Then
                bNumber = i
                Exit For
            End If
        Next
        Return bNumber
    End Function
    ''' <summary>
    ''' Writes the whole grid back in one pass over the rows, from bottom to top. Visible rows
    ''' without a numeric id are inserted one at a time so their new id can be read back. Visible
    ''' rows with an id are collected into one REPLACE statement, and hidden rows (deleted with
    ''' btDelete) are soft-deleted together with their mail and tariff rows. On an exception the
    ''' cursor and AllowAddNew are not restored here; btSave_Click and btOK_Click do that in their
    ''' catch blocks.
    ''' </summary>
    Private Sub SaveValues(ByVal dbconn As ADODB.Connection)
        Me.Cursor = Cursors.WaitCursor
        Dim sstep As String = "0.0"
        Dim sinsert As String = ""
        Dim pupdlock As String = ""
        Dim supdlock As String = ""
        Dim unloc As String = ""
        Dim unlockd As String = ""
        Dim sdupdate As String = ""
        Dim probr As String = ""
        ' Turning AllowAddNew off removes the empty new-product row so it is not saved as a
        ' product; it is switched back on after the statements run.
        Me.vsProducts.AllowAddNew = False
        ' The side boxes belong to the current row, so they are flushed into it first, unless that
        ' row was hidden by a delete.
        If Me.vsProducts.Rows(Me.vsProducts.Row).Visible Then
            GetTranslation(vsProducts.Row)
            getKey(vsProducts.Row)
        End If
        Dim i As Integer
        i = 0
        ' The progress bar range is Rows.Count + 1, and the bar is stepped once per row.
        CM.SetPBMain("bewaren producten", vsProducts.Rows.Count + 1)
        For i = vsProducts.Rows.Count - 1 To vsProducts.Rows.Fixed Step -1
            Mainform.pbmain.value += 1
            Dim lfunction As Integer = 0
            ' The function description in the cell is mapped back to its id; no match leaves 0.
            For Each item As clsLibrary.lstItem In lstfunctions
                If Me.vsProducts(i, "fldfunction") = item.GetDescription Then
                    lfunction = item.GetID
                    Exit For
                End If
            Next

            Dim lproductid As Long
            Dim stva As String
            sstep = i & ".1"
            stva = vsProducts(i, "fldtva")
            sstep = i & ".2"
            ' Empty cells get defaults before the SQL is built: a missing rate becomes TVA(5), the
            ' description "?", the type Presystype(0) in category 0, and text columns an empty
            ' string.
            If IsNothing(stva) Then vsProducts(i, "fldtva") = TVA(5)
            sstep = i & ".3"
            stva = Me.vsProducts(i, "flddescription")
            sstep = i & ".4"
            If IsNothing(stva) Then vsProducts(i, "flddescription") = "?"
            sstep = i & ".5"
            If Me.cbTypes.SelectedIndex = 0 Then
                sstep = i & ".6"
                stva = vsProducts(i, "fldtype")
                sstep = i & ".7"
                If IsNothing(stva) Then vsProducts(i, "fldtype") = Presystype(0)
                sstep = i & ".8"
            End If
            sstep = i & ".9"
            stva = vsProducts(i, "fldarticlenr")
            sstep = i & ".10"
            If IsNothing(stva) Then vsProducts(i, "fldarticlenr") = ""
            sstep = i & ".11"
            stva = vsProducts(i, "fldshortname")
            sstep = i & ".12"
            If IsNothing(stva) Then vsProducts(i, "fldshortname") = ""
            sstep = i & ".13"
            ' A non-numeric price becomes 0, a non-numeric rate TVA(1) and a non-numeric account
            ' 700000. The account is written without quotes below, so it has to be numeric.
            If Not IsNumeric(vsProducts(i, "flddefaultprice")) Then vsProducts(i, "flddefaultprice") = "0"
            sstep = i & ".14"
            If Not IsNumeric(vsProducts(i, "fldtva")) Then vsProducts(i, "fldtva") = TVA(1)
            sstep = i & ".15"
            If Not IsNumeric(vsProducts(i, "fldaccount")) Then vsProducts(i, "fldaccount") = "700000"
            sstep = i & ".16"
            stva = vsProducts(i, "flddescnl")
            sstep = i & ".17"
            If IsNothing(stva) Then vsProducts(i, "flddescnl") = ""
            sstep = i & ".18"
            stva = vsProducts(i, "flddescfr")
            sstep = i & ".19"
            If IsNothing(stva) Then vsProducts(i, "flddescfr") = ""
            sstep = i & ".20"
            stva = vsProducts(i, "flddescen")
            sstep = i & ".21"
            If IsNothing(stva) Then vsProducts(i, "flddescen") = ""
            sstep = i & ".22"
            stva = vsProducts(i, "flddescdu")
            sstep = i & ".23"
            If IsNothing(stva) Then vsProducts(i, "flddescdu") = ""
            sstep = i & ".24"
            stva = vsProducts(i, "fldkey1")
            sstep = i & ".25"
            If IsNothing(stva) Then vsProducts(i, "fldkey1") = ""
            sstep = i & ".26"
            stva = vsProducts(i, "fldkey2")
            sstep = i & ".27"
            If IsNothing(stva) Then vsProducts(i, "fldkey2") = ""
            sstep = i & ".28"
            stva = vsProducts(i, "fldkey3")
            sstep = i & ".29"
            If IsNothing(stva) Then vsProducts(i, "fldkey3") = ""
            sstep = i & ".30"
            stva = vsProducts(i, "fldkey4")
            sstep = i & ".31"
            If IsNothing(stva) Then vsProducts(i, "fldkey4") = ""
            sstep = i & ".32"
            stva = vsProducts(i, "fldkey5")
            sstep = i & ".33"
            If IsNothing(stva) Then vsProducts(i, "fldkey5") = ""
            sstep = i & ".34"
            stva = vsProducts(i, "fldgroup")
            sstep = i & ".35"
            If IsNothing(stva) Then vsProducts(i, "fldgroup") = ""
            sstep = i & ".36"
            lproductid = 0
            sstep = i & ".37"
            ' A numeric fldproductid marks a row that is already stored; new rows keep lproductid
            ' 0.
            If IsNumeric(vsProducts(i, "fldproductid")) Then
                lproductid = vsProducts(i, "fldproductid")
            End If
            sstep = i & ".38"
            If Me.vsProducts.Rows(i).Visible Then
                sstep = i & ".39"
                ' Values are appended in the exact order of the column lists in the insert and
                ' replace statements below, so adding a column means changing both lists and this
                ' tuple.
                Dim sProduct As String = "("
                sstep = i & ".40"
                sProduct += Trim(Str(lproductid))
                sstep = i & ".41"
                sProduct += ",'" & CStr(vsProducts(i, "fldarticlenr")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".42"
                sProduct += "," & vsProducts(i, "fldaccount")
                sstep = i & ".43"
                sProduct += ",'" & CStr(vsProducts(i, "flddescription")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".44"
                ' With ST1(4) set, the grid price excludes TVA, so it is converted back at the
                ' row's rate before storing. Trim(Str(...)) writes the number with a period as
                ' decimal separator and without the leading space that Str adds to positive
                ' values.
                Dim lPrice As Double = vsProducts(i, "flddefaultprice")
                sstep = i & ".45"
                Dim lVAT As Integer = vsProducts(i, "fldtva")
                sstep = i & ".46"
                If ST1(4) Then lPrice = CM.CalcInclTVA(lPrice, lVAT)
                sstep = i & ".47"
                sProduct += "," & Trim(Str(lPrice))
                sstep = i & ".48"
                ' The rate shown in the grid is stored as its TVA index, through getTVAID.
                sProduct += "," & getTVAID(lVAT)
                sstep = i & ".49"
                sProduct += IIf(vsProducts(i, "flddiscount"), ",1", ",0")
                sstep = i & ".50"
                sProduct += IIf(vsProducts(i, "fldinsurrance"), ",1", ",0")
                sstep = i & ".51"
                sProduct += IIf(vsProducts(i, "fldsales"), ",1", ",0")
                sstep = i & ".52"
                sProduct += ",'" & CStr(vsProducts(i, "fldshortname")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".53"
                sProduct += ",'" & CStr(vsProducts(i, "flddescnl")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".54"
                sProduct += ",'" & CStr(vsProducts(i, "flddescfr")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".55"
                sProduct += ",'" & CStr(vsProducts(i, "flddescen")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".56"
                sProduct += ",'" & CStr(vsProducts(i, "flddescdu")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".57"
                ' Category 0 stores the code matching the type caption (0, 1 or 2); categories 1
                ' and 2 store their fixed codes 3 and 4, matching the filters in LoadProducts.
                If Me.cbTypes.SelectedIndex = 0 Then
                    sstep = i & ".58"
                    If vsProducts(i, "fldtype") = Presystype(0) Then
                        sstep = i & ".59"
                        sProduct += ",0"
                        sstep = i & ".60"
                    ElseIf vsProducts(i, "fldtype") = Presystype(1) Then
                        sstep = i & ".61"
                        sProduct += ",1"
                        sstep = i & ".62"
                    ElseIf vsProducts(i, "fldtype") = Presystype(2) Then
                        sstep = i & ".63"
                        sProduct += ",2"
                        sstep = i & ".64"
                    End If
                ElseIf Me.cbTypes.SelectedIndex = 1 Then
                    sstep = i & ".65"
                    sProduct += ",3"
                ElseIf Me.cbTypes.SelectedIndex = 2 Then
                    sstep = i & ".66"
                    sProduct += ",4"
                End If
                sstep = i & ".67"
                sProduct += ",'" & CStr(vsProducts(i, "fldgroup")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".68"
                ' fldupdate is set to the server time for each visible row that is saved.
                sProduct += ",now()"
                sstep = i & ".69"
                ' Non-numeric rent, 3cx code and between-rent values become 0; Val returns 0 for
                ' text that does not start with a number.
                sProduct += IIf(IsNumeric(vsProducts(i, "rent")), "," & vsProducts(i, "rent"), ",0")
                sstep = i & ".70"
                sProduct += ",'" & CStr(vsProducts(i, "extradescription")).Replace("\", "\\").Replace("'", "\'") & "'"
                sstep = i & ".71"
                sProduct += "," & Trim(Str(Val(vsProducts(i, "fld3cxcode"))))
                sstep = i & ".72"
                sProduct += "," & IIf(IsNumeric(vsProducts(i, "fldbetweenrent")), vsProducts(i, "fldbetweenrent"), "0")
                sProduct += "," & lfunction
                sProduct += ")"
                sstep = i & ".73"
                ' A new row is inserted with 0 as fldproductid, and the id the database assigns is
                ' read back with GetInsertID and written into column 1. The analytical row below
                ' and the next save then use the real id.
                If lproductid = 0 Then
                    sstep = i & ".74"
                    sinsert = " insert into tblproducts (fldproductid,fldarticlenr,fldaccount,flddescription,flddefaultprice,fldtva,flddiscount,fldinsurrance,fldsales,fldshortname,flddescnl,flddescfr,flddescen,flddescdu,fldtype,fldgroup,fldupdate,fldqtyextra,fldextradescription,fld3cxcode,fldbetweenrent,fldfunction) values " & sProduct & ";"
                    sstep = i & ".75"
                    dbconn.Execute(sinsert)
                    sstep = i & ".76"
                    lproductid = mysql.GetInsertID(dbconn, "")
                    sstep = i & ".77"
                    vsProducts(i, 1) = lproductid
                    sstep = i & ".78"
                Else
                    sstep = i & ".79"
                    ' Existing rows are gathered into one multi-row REPLACE. REPLACE removes and
                    ' re-inserts the row, so any tblproducts column not in this list is reset to
                    ' its default.
                    If sdupdate.Length = 0 Then
                        sstep = i & ".80"
                        sdupdate = " replace into tblproducts (fldproductid,fldarticlenr,fldaccount,flddescription,flddefaultprice,fldtva,flddiscount,fldinsurrance,fldsales,fldshortname,flddescnl,flddescfr,flddescen,flddescdu,fldtype,fldgroup,fldupdate,fldqtyextra,fldextradescription,fld3cxcode,fldbetweenrent,fldfunction) values " & sProduct
                    Else
                        sstep = i & ".81"
                        sdupdate += "," & sProduct
                    End If
                End If
                sstep = i & ".82"
                ' One analytical key tuple per visible row, with fldpercent and fldnumeric written
                ' as 0; new rows use the id just obtained.
                sProduct = "(" & Trim(Str(lproductid)) & ",'" & CStr(vsProducts(i, "fldkey1")).Replace("\", "\\").Replace("'", "\'") & "','" & CStr(vsProducts(i, "fldkey2")).Replace("\", "\\").Replace("'", "\'") & "','" & CStr(vsProducts(i, "fldkey3")).Replace("\", "\\").Replace("'", "\'") & "','" & CStr(vsProducts(i, "fldkey4")).Replace("\", "\\").Replace("'", "\'") & "','" & CStr(vsProducts(i, "fldkey5")).Replace("\", "\\").Replace("'", "\'") & "',0,0)"
                sstep = i & ".83"
                If probr.Length = 0 Then
                    probr = " replace into tblproductsanalytical (fldproductid,fldkey1,fldkey2,fldkey3,fldkey4,fldkey5,fldpercent,fldnumeric)values" & sProduct
                Else
                    probr += "," & sProduct
                End If
            Else
                ' Hidden rows are deletions. Stored products are flagged flddeleted, and their
                ' tblmaildata rows (matched on the negated id) and tariff prices are removed;
                ' hidden rows that were never saved are simply dropped. For ids 5 and 9, the mail
                ' statement ends with "fldtypefield = -5 or fldtypefield = -9".
                If lproductid > 0 Then
                    If supdlock.Length = 0 Then
                        supdlock = "Update tblproducts set flddeleted = 1, fldupdate = now() where fldproductid = " & lproductid
                    Else
                        supdlock += " or fldproductid = " & lproductid
                    End If
                    If unloc.Length = 0 Then
                        unloc = "delete from tblmaildata where fldtypefield = " & lproductid * -1
                    Else
                        unloc += " or fldtypefield = " & lproductid * -1
                    End If
                    If unlockd.Length = 0 Then
                        unlockd = "delete from tbltariffprices where fldproductid = " & lproductid
                    Else
                        unlockd += " or fldproductid = " & lproductid
                    End If
                End If
            End If
        Next
        ' The batched statements run after the loop in this order: product replace, analytical
        ' keys, soft deletes, mail data, tariff prices. Inserts of new rows already ran inside the
        ' loop.
        If sdupdate.Length > 0 Then
            dbconn.Execute(sdupdate & ";")
        End If
        If probr.Length > 0 Then
            dbconn.Execute(probr & ";")
        End If
        If supdlock.Length > 0 Then
            dbconn.Execute(supdlock & ";")
        End If
        If unloc.Length > 0 Then
            dbconn.Execute(unloc & ";")
        End If
        If unlockd.Length > 0 Then
            dbconn.Execute(unlockd & ";")
        End If
        Me.vsProducts.AllowAddNew = True
        ' With ST1(181) set, the product descriptions are pushed to the web module after the save.
        If ST1(181) Then CreateWebUpdate()
        CM.ResetPBMain()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sends the language descriptions of all non-deleted products to the web module; nothing
    ''' happens when getWebClientID returns 0. Each product gives five value tuples (client id,
    ''' product id, language code, text), joined into one REPLACE that clWeb.ExecuteExternal runs; a
    ''' False result shows a warning. The local connection is closed before the external call, and
    ''' the catch closes it only if it is still set.
    ''' </summary>
    Private Sub CreateWebUpdate()
        Dim Webupdate As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            Dim SetupC As New clSetup
            Dim webid = SetupC.getWebClientID(False)
            If webid <> 0 Then
                dbconn = mysql.open("", "", "", "", True)
                Dim rs As New ADODB.Recordset
                rs.Open(" select flddescription,flddescnl,flddescfr,flddescen,flddescdu,fldproductid from tblproducts where flddeleted = 0;", dbconn)
                Do Until rs.EOF
                    If Webupdate.Length > 0 Then Webupdate += ","
                    Dim sval As String = rs.Fields("flddescnl").Value
                    Webupdate += "(" & webid & "," & rs.Fields("fldproductid").Value & "," & Languages.Dutch & ",'" & sval.Replace("\", "\\").Replace("'", "\'") & "')"
                    sval = rs.Fields("flddescfr").Value
                    Webupdate += ",(" & webid & "," & rs.Fields("fldproductid").Value & "," & Languages.French & ",'" & sval.Replace("\", "\\").Replace("'", "\'") & "')"
                    sval = rs.Fields("flddescen").Value
                    Webupdate += ",(" & webid & "," & rs.Fields("fldproductid").Value & "," & Languages.English & ",'" & sval.Replace("\", "\\").Replace("'", "\'") & "')"
                    sval = rs.Fields("flddescen").Value
                    Webupdate += ",(" & webid & "," & rs.Fields("fldproductid").Value & "," & Languages.Danish & ",'" & sval.Replace("\", "\\").Replace("'", "\'") & "')"
                    sval = rs.Fields("flddescdu").Value
                    Webupdate += ",(" & webid & "," & rs.Fields("fldproductid").Value & "," & Languages.German & ",'" & sval.Replace("\", "\\").Replace("'", "\'") & "')"
                    rs.MoveNext()
                Loop
                rs.Close()
                mysql.Close(dbconn)
                dbconn = Nothing
                ' The statement is wrapped only when at least one tuple was built.
                If Webupdate.Length > 0 Then Webupdate = "replace into tblproducts (fldclientid,fldproductid,fldlg,flddescription)values" & Webupdate & ";"
                Dim webC As New clWeb
                If Not webC.ExecuteExternal(Webupdate, True) Then
                    MessageBox.Show(IIf(_ML, _TL(2864), "Wijzigingen konden niet doorgestuurd worden naar de webmodule!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            If Not IsNothing(dbconn) Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, Webupdate, 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a key combo with the distinct non-empty values of key column lkey (1 to 5) across the
    ''' grid rows, so existing keys can be picked again. The loop stops at Rows.Count - 2 and leaves
    ''' out the last row, which is the new-product row while AllowAddNew is on.
    ''' </summary>
    Private Sub FillKey(ByVal lkey As Integer, ByVal lcombo As ComboBox)
        Dim i As Integer = 0
        Try
            lcombo.Items.Clear()
            Dim skey As String = ""
            Select Case lkey
                Case 1
                    skey = "fldkey1"
                Case 2
                    skey = "fldkey2"
                Case 3
                    skey = "fldkey3"
                Case 4
                    skey = "fldkey4"
                Case 5
                    skey = "fldkey5"
            End Select
            For i = vsProducts.Rows.Fixed To Me.vsProducts.Rows.Count - 2
                Dim svalue As String = Me.vsProducts(i, skey)
                If Not IsNothing(svalue) Then
                    If svalue.Length > 0 Then
                        If lcombo.Items.IndexOf(svalue) = -1 Then lcombo.Items.Add(svalue)
                    End If
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(i & ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves without closing the form. SaveValues leaves AllowAddNew off and the wait cursor on
    ''' when it throws, so the catch restores both after closing the connection.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            If Not IsNothing(dbconn) Then mysql.Close(dbconn)
            Me.vsProducts.AllowAddNew = True
            Me.Cursor = Cursors.Default
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Deleting only hides the row after confirmation; the database changes on the next save, where
    ''' SaveValues treats hidden rows as deletions. Closing without saving keeps the product.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Try
            If vsProducts.Row > 0 Then
                If MsgBox("Product verwijderen?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                    Me.vsProducts.Rows(vsProducts.Row).Visible = False
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim cPreview As New clPrintPreview
        cPreview.PrintFlex(vsProducts, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cPreview As New clPrintPreview
        cPreview.PrintFlex(vsProducts, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    ''' <summary>
    ''' Prints the whole form rather than the grid.
    ''' </summary>
    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cPreview As New clPrintPreview
        cPreview.PrintForm(Me, True)
    End Sub
    ''' <summary>
    ''' Does the same as btSave_Click but closes the form after a successful save. dbconn is cleared
    ''' after closing, so the catch does not close it a second time if Me.Close throws.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btok.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            mysql.Close(dbconn)
            dbconn = Nothing
            Me.Close()
        Catch ex As Exception
            If Not IsNothing(dbconn) Then mysql.Close(dbconn)
            Me.vsProducts.AllowAddNew = True
            Me.Cursor = Cursors.Default
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Closes without saving, so grid edits and rows hidden by btDelete are not written.
    ''' </summary>
    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Try
            SaveFileDialog1.Filter = "*.xls|*.xls"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                Dim Sheetname As String = Me.Text
                Sheetname = "book1"
                ' The sheet name is cut to 30 characters, within Excel's 31-character limit for
                ' sheet names.
                If Sheetname.Length > 30 Then
                    Sheetname = Sheetname.Substring(0, 30)
                End If
                ' AsDisplayed saves the formatted cell text, so prices appear as shown, excluding
                ' TVA when ST1(4) is set.
                vsProducts.SaveExcel(SaveFileDialog1.FileName, Sheetname, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The rent column's visibility is set from ST1(193) right after the designer creates the
        ' columns.
        Me.vsProducts.Cols.Item("rent").Visible = ST1(193)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub vsProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsProducts.Click

    End Sub

    ''' <summary>
    ''' Stores a picture for the selected saved product in the directory ST3(128) as "product" plus
    ''' id plus extension, for example product42.jpg for id 42 and a .jpg file. The old picture is
    ''' deleted first, so a file with another extension cannot be found by Loadpicture instead. The
    ''' source file is then deleted, which in effect moves it; if that fails, the copy is kept and
    ''' only a warning is shown. Nothing happens when the directory does not exist.
    ''' </summary>
    Private Sub btSelectPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSelectPicture.Click
        If Not currentproduct = 0 Then
            Try
                Dim f As New OpenFileDialog
                f.Filter = "*.jpg|*.jpg|*.bmp|*.bmp|*.gif|*.gif"
                f.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                f.Multiselect = False
                If f.ShowDialog = DialogResult.OK Then
                    If ST3(128).Length = 0 Then
                        MsgBox("Foto's van producten kunnen enkel opgeslagen worden indien de bestandlocatie gekend is." + vbCrLf + "Contacteer uw administrator", MsgBoxStyle.Information, "Waarschuwing")
                    Else
                        Dim sitem As String = f.FileName
                        If My.Computer.FileSystem.DirectoryExists(ST3(128)) Then
                            Dim sextension As String = My.Computer.FileSystem.GetFileInfo(sitem).Extension
                            Dim stargetfile As String = IO.Path.Combine(ST3(128), "product" & currentproduct & sextension)
                            deleteProductPicture()
                            My.Computer.FileSystem.CopyFile(sitem, stargetfile)
                            Try
                                My.Computer.FileSystem.DeleteFile(sitem)
                            Catch ex As Exception
                                MsgBox(sitem & " kon niet verwijderd worden. Bestand is waarschijnlijk geopend.", MsgBoxStyle.Exclamation, "Waarschuwing")
                            End Try
                            Loadpicture(currentproduct)
                        End If
                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clears the picture box, then tries each extension in extentions in turn for the file
    ''' "product" plus currentproduct plus extension in ST3(128), loading the first file found.
    ''' </summary>
    Private Sub Loadpicture(ByVal lProductid As Long)
        PictureBox1.Image = Nothing
        For Each ext In extentions
            Dim PictureFile As String = IO.Path.Combine(ST3(128), "product" & currentproduct & ext)
            If My.Computer.FileSystem.FileExists(PictureFile) Then
                PictureBox1.Load(PictureFile)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub btDeletePicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDeletePicture.Click
        deleteProductPicture()
    End Sub
    ''' <summary>
    ''' Deletes the file that CM.getProductPicture returns for the selected product and clears the
    ''' box; nothing happens for id 0 or a missing file.
    ''' </summary>
    Private Sub deleteProductPicture()
        If Not currentproduct = 0 Then
            Dim picturefilename As String = CM.getProductPicture(currentproduct)
            If My.Computer.FileSystem.FileExists(picturefilename) Then
                My.Computer.FileSystem.DeleteFile(picturefilename)
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected product's picture to a file the user picks, overwriting any file already
    ''' there. An empty path from CM.getProductPicture means there is no picture, and nothing
    ''' happens.
    ''' </summary>
    Private Sub btSavePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSavePicture.Click
        If Not currentproduct = 0 Then
            Dim sitem As String = CM.getProductPicture(currentproduct)
            If sitem.Length > 0 Then
                Dim sfile As New SaveFileDialog
                sfile.Filter = "*.jpg|*.jpg|*.bmp|*.bmp|*.gif|*.gif"
                sfile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                If sfile.ShowDialog = DialogResult.OK Then
                    Dim sderation As String = sfile.FileName
                    My.Computer.FileSystem.CopyFile(sitem, sderation, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke reloads the grid with the new prefix, so unsaved grid edits are replaced when
    ''' the search text changes.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ShowProducts()
    End Sub

    ''' <summary>
    ''' Each key combo's Tag must hold its key number 1 to 5, which is passed to FillKey before the
    ''' list drops down.
    ''' </summary>
    Private Sub Key_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbKey2.DropDown, cbKey1.DropDown, cbKey3.DropDown, cbKey5.DropDown, cbkey4.DropDown
        FillKey(sender.tag, sender)
        CM.GetCombo(sender, 0, 0)
    End Sub

    ''' <summary>
    ''' The entry picked in CM.SelectFromList is shown in txtTypes and applied to cbTypes; a changed
    ''' selection raises SelectedIndexChanged and so reloads the grid. A cancelled pick yields
    ''' Nothing through ?. and changes nothing.
    ''' </summary>
    Private Sub btSelectTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSelectTypes.Click
        Dim stypes As String = CM.SelectFromList(cbTypes)?.ToString
        If Not IsNothing(stypes) Then
            Me.txtTypes.Text = stypes
            Me.cbTypes.SelectedItem = stypes
        End If
    End Sub
End Class
