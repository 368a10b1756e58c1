' Edits the rules for reading data out of incoming mail: each grid row pairs a target field with a
' stop character and a search text, and the rows are stored in tblmaildata next to the mail server
' login and a terminal name kept in ST3. On load, InitList builds the target-field list and the
' stop-character list is filled. Both lists' descriptions become the combo choices of grid columns
' 1 and 2, and LoadData then fills the grid and the terminal box. Save turns descriptions back
' into ids through the same lists, rewrites the table and stores the four settings. Both lists
' must be filled before LoadData or Save runs, because every id/description lookup goes through
' them.
Imports ADODB
Imports JalveRix
Public Class frmMailImportFields
    ''' <summary>
    ''' Id/description pairs for the target fields. Fixed fields have positive ids, and products get
    ''' their product id negated; InitList is the only place that fills this list.
    ''' </summary>
    Private Importfields As New List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' Stop characters with ids 0 to 2; these ids are what fldstopdata holds.
    ''' </summary>
    Private StopChars As New List(Of clsLibrary.lstItem)
    Private Cm As New JalveRix.clCommon
    Public Sub New()

        ' Deze aanroep is vereist voor de Windows Form Designer.
        InitializeComponent()
        ' Voeg eventuele initialisaties toe na de aanroep InitializeComponent().

    End Sub
    ''' <summary>
    ''' Used by every method to open and close connections and to report errors. As a field
    ''' initializer it already exists when the constructor runs.
    ''' </summary>
    Dim mysql As New clMySQL()
    ''' <summary>
    ''' Labels change only when _ML is set; otherwise the designer texts stay. Grid columns are
    ''' addressed by name here, but by index 1 to 3 in the rest of the form.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(2744)
                mnbtSave.ToolTipText = _TL(2745)
                mnBtPrint.ToolTipText = _TL(2746)
                mnBTPreview.ToolTipText = _TL(2747)
                GroupBox1.Text = _TL(2748)
                Label1.Text = _TL(2749)
                Label2.Text = _TL(2750)
                Label3.Text = _TL(2751)
                Label4.Text = _TL(2752)
                vs.Cols("fldtypefield").Caption = _TL(2753)
                vs.Cols("fldstopchar").Caption = _TL(2754)
                vs.Cols("text").Caption = _TL(2755)
                Label7.Text = _TL(2756)
                lblNotActivated.Text = _TL(2757)
                btOK.Text = _TL(2758)
                btCancel.Text = _TL(2759)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub frmMailImportFields_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        Cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub
    Private Sub frmMailImportFields_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's buttons back out of the main toolbar so they do not stay there after
        ' the form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    Private Sub frmMailImportFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If VIRTUAL Then
                mnBTPreview.Visible = False
            End If
            Translate()
            ' Has to come before the combo lists and LoadData, which both read Importfields.
            InitList()
            StopChars.Add(New clsLibrary.lstItem(0, "CRLF", "", 0))
            StopChars.Add(New clsLibrary.lstItem(1, "CR", "", 0))
            StopChars.Add(New clsLibrary.lstItem(2, "LF", "", 0))
            Dim s As String = ""
            ' Descriptions are joined with "|" into the grid's combo format, giving "CRLF|CR|LF"
            ' for column 2.
            For Each item In StopChars
                If s.Length > 0 Then s &= "|"
                s &= item.GetDescription
            Next
            vs.Cols(2).ComboList = s
            s = ""
            For Each item In Importfields
                If s.Length > 0 Then s &= "|"
                s &= item.GetDescription
            Next
            vs.Cols(1).ComboList = s

            ' InitList has already opened and closed its own connection; this one serves LoadData
            ' only.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadData(dbconn)
            mysql.Close(dbconn)
            lblNotActivated.Visible = Not ST1(188)
            ' Set only after LoadData has filled cbTerminals with the terminal names.
            cbTerminals.SelectedItem = ST3(107)
            txtMailserver.Text = ST3(52)
            txtMailUID.Text = ST3(53)
            txtMailPWD.Text = ST3(54)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub LoadData(ByVal dbconn As ADODB.Connection)
        Try
            ' Redraw is off while rows are written; Finally turns it back on even when a query
            ' fails.
            vs.Redraw = False
            Dim rs As New Recordset
            rs.Open(" SELECT * FROM tblmaildata ORDER BY fldid;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so data rows start at 1 and the count is the record count plus
            ' one.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            While Not rs.EOF
                ' Stored ids are shown as descriptions so the cell text matches a combo entry.
                ' Save reverses this with FindIdInItems.
                vs.Item(i, 1) = Cm.FindDescriptionInItems(Importfields, rs.Fields("fldtypefield").Value)
                vs.Item(i, 2) = Cm.FindDescriptionInItems(StopChars, rs.Fields("fldstopdata").Value)
                Dim s As String = rs.Fields("fldsearchdata").Value
                vs.Item(i, 3) = s
                i += 1
                rs.MoveNext()
            End While
            rs.Close()
            rs = New Recordset
            ' Items are appended without clearing, and LoadData is only called from Load.
            rs.Open("SELECT fldcomputername from tblterminals ORDER BY fldcomputername;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                cbTerminals.Items.Add(rs.Fields("fldcomputername").Value)
                rs.MoveNext()
            End While
            rs.Close()
            vs.AutoSizeCols(1)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.Redraw = True
        End Try
    End Sub
    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try
            vs.Redraw = False
            ' Switched off while saving so the loop bound does not include the grid's add-new row;
            ' Finally switches it back on.
            vs.AllowAddNew = False
            Dim s As String = ""
            Dim i As Integer = 1
            Dim k As String
            Dim t As String
            Dim q As String
            ' A row is written only when both its stop-character and field cells are set. fldid is
            ' the grid row number, so if rows 1 and 3 are filled and row 2 is empty, the stored
            ' ids are 1 and 3.
            For i = 1 To vs.Rows.Count - 1
                k = vs.Item(i, 2)
                If Not IsNothing(k) Then
                    t = vs.Item(i, 1)
                    If Not IsNothing(t) Then
                        If s.Length > 0 Then s &= ","
                        s &= "(" & CStr(i)
                        If Not IsNothing(vs.Item(i, 1)) Then
                            s &= "," & Cm.FindIdInItems(Importfields, vs.Item(i, 1))
                        Else
                            s &= ",0"
                        End If
                        If Not IsNothing(vs.Item(i, 2)) Then
                            s &= "," & Cm.FindIdInItems(StopChars, vs.Item(i, 2))
                        Else
                            s &= ",0"
                        End If
                        q = vs.Item(i, 3) & ""
                        ' Backslashes are doubled before quotes are escaped, so the backslash
                        ' added for a quote is not doubled again. For example, a'b\ becomes
                        ' a\'b\\.
                        s &= ",'" & q.Replace("\", "\\").Replace("'", "\'") & "')"
                    End If
                End If
            Next
            ' The whole table is emptied and then rebuilt in one multi-row INSERT. If no row
            ' qualifies, the table stays empty.
            dbconn.Execute(" DELETE FROM tblmaildata;")
            If s.Length > 0 Then
                ' A row whose field is "Naam" with stop CRLF and text "Naam:" adds the tuple
                ' (1,21,0,'Naam:').
                s = " INSERT INTO tblmaildata (fldid,fldtypefield,fldstopdata,fldsearchdata)values" & s & ";"
                dbconn.Execute(s)
            End If
            ' The in-memory settings change before the database write, so they keep the new values
            ' even if the REPLACE fails.
            ST3(107) = cbTerminals.SelectedItem
            ST3(52) = txtMailserver.Text
            ST3(53) = txtMailUID.Text
            ST3(54) = txtMailPWD.Text
            ' All four settings are written with terminal 0. Only ST3(107) gets & "", since it can
            ' be Nothing when no terminal is selected, while TextBox.Text always returns a string.
            s = " REPLACE INTO tblsettings3 (fldterminal,fldid,fldvalue)values"
            s &= "(0," & 107 & ",'" & (ST3(107) & "").Replace("\", "\\").Replace("'", "\'") & "')"
            s &= ",(0," & 52 & ",'" & ST3(52).Replace("\", "\\").Replace("'", "\'") & "')"
            s &= ",(0," & 53 & ",'" & ST3(53).Replace("\", "\\").Replace("'", "\'") & "')"
            s &= ",(0," & 54 & ",'" & ST3(54).Replace("\", "\\").Replace("'", "\'") & "');"
            dbconn.Execute(s)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.AllowAddNew = True
            vs.Redraw = True
        End Try
    End Sub
    Private Sub InitList()
        Dim s As String = ""
        Try

            ' IIf evaluates both arguments, so _TL runs even when _ML is off, and the Dutch text
            ' is used then. The order of the Add calls, not the id order, sets the order of the
            ' combo entries.
            Importfields.Add(New clsLibrary.lstItem(21, IIf(_ML, _TL(2760), "Naam"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(22, IIf(_ML, _TL(2761), "Voornaam"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(23, IIf(_ML, _TL(2762), "Adres"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(26, IIf(_ML, _TL(2763), "Postcode"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(27, IIf(_ML, _TL(2764), "woonplaats"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(25, IIf(_ML, _TL(2765), "Provincie"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(24, IIf(_ML, _TL(2766), "Land"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(28, IIf(_ML, _TL(2767), "Nationaliteit"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(29, IIf(_ML, _TL(2768), "Telefoon"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(30, IIf(_ML, _TL(2769), "Fax"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(31, IIf(_ML, _TL(2770), "GSM"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(32, IIf(_ML, _TL(2771), "E-mail"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(34, IIf(_ML, _TL(2772), "Taal"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(33, IIf(_ML, _TL(2773), "Aanspreeknaam"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(37, IIf(_ML, _TL(2774), "Autokenteken"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(253, IIf(_ML, _TL(2775), "Identiteits kaart"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(254, IIf(_ML, _TL(2776), "uitgegeven door"), "", 0))

            Importfields.Add(New clsLibrary.lstItem(35, IIf(_ML, _TL(2777), "Geboortedatum"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(36, IIf(_ML, _TL(2778), "Geboorteplaats"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(277, IIf(_ML, _TL(2779), "Partner naam"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(278, IIf(_ML, _TL(2780), "Partner voornaam"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(936, IIf(_ML, _TL(2781), "aankomstdatum"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(937, IIf(_ML, _TL(2782), "Vertrekdatum"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(938, IIf(_ML, _TL(2783), "Object"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(977, IIf(_ML, _TL(2784), "Dag aankomst"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(978, IIf(_ML, _TL(2785), "Maand aankomst"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(979, IIf(_ML, _TL(2786), "Jaar aankomst"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(980, IIf(_ML, _TL(2787), "Dag vertrek"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(981, IIf(_ML, _TL(2788), "Maand vertrek"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(982, IIf(_ML, _TL(2789), "Jaar vertrek"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(805, IIf(_ML, _TL(2790), "Aantal volwassenen"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(279, IIf(_ML, _TL(2791), "Aantal kinderen"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(1007, IIf(_ML, _TL(2792), "Mailing"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(950, IIf(_ML, _TL(2793), "Extra tekst"), "", 0))

            Importfields.Add(New clsLibrary.lstItem(1022, IIf(_ML, _TL(2794), "dag geboorte"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(1023, IIf(_ML, _TL(2795), "Maand geboorte"), "", 0))
            Importfields.Add(New clsLibrary.lstItem(1024, IIf(_ML, _TL(2796), "Jaar geboorte"), "", 0))
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Only products that are not deleted and have fldtype 0 are offered, sorted by
            ' description.
            s = " select fldproductid,flddescription from tblproducts where flddeleted = 0 and fldtype = " & 0 & " ORDER BY flddescription;"
            Dim rs As New Recordset
            rs.Open(s, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                ' Negating the product id keeps products apart from the positive fixed-field ids.
                ' Product 12 named "Soap" becomes id -12 with the text "Product : Soap (12)".
                Importfields.Add(New clsLibrary.lstItem(rs.Fields("fldproductid").Value * -1, IIf(_ML, _TL(3072), "Product") & " : " & rs.Fields("flddescription").Value & " (" & rs.Fields("fldproductid").Value & ")", "", 0))
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            ' The query text in s is passed along so a failing query is reported with its SQL.
            mysql.Errorhandler(ex.Message, ex.ToString, True, s, 0, False, False)
        End Try
    End Sub
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Save handles its own errors, so the form closes even when saving failed.
            Save(dbconn)
            Me.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves like OK but leaves the form open.
    ''' </summary>
    Private Sub mnbtSave_Click(sender As Object, e As EventArgs) Handles mnbtSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Preview and print make the same PrintFlex call with the same arguments on the grid.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBTPreview.ButtonClick
        Dim clp As New clPrintPreview()
        clp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtPrint.Click
        Dim clp As New clPrintPreview()
        clp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    ''' <summary>
    ''' Prints the whole form, not just the grid.
    ''' </summary>
    Private Sub mnbtNew1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNew1.Click
        Dim clp As New clPrintPreview()
        clp.PrintForm(Me, True)
    End Sub


    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        ' Column widths are recomputed after each edit, since a new combo choice can be wider than
        ' the old text.
        vs.AutoSizeCols(1)
    End Sub


    Private Sub cbTerminals_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTerminals.DropDown
        Dim common As New clCommon
        common.GetCombo(sender, 0, 0)
    End Sub


End Class
