' Keeps the list of objects in an editable grid and writes it back to the database. On first
' activation it reads sections, invoice groups and linked-setting columns, builds the grid layout,
' and then calls Loadobjects. Edits, sorts, new rows and deletions only change the grid and set
' blnChanged; nothing reaches the database until Save runs from the save button or OK. Save
' inserts rows whose object id is 0 one at a time so it can read back their ids, batches all other
' rows into one replace, and then rewrites the year's section links, the extra texts and the
' linked settings. Every handler that needs the database opens its own connection, passes it down
' and closes it afterwards.
Imports JalveRix
Imports JalveRix.clGlobal

Partial Public Class frmobjects
    ''' <summary>
    ''' Used to open and close connections, read back insert ids and report every caught error.
    ''' </summary>
    Dim mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Section id/name pairs from tblsections. They feed the section column's combo list, and Save
    ''' uses them to turn a chosen name back into an id.
    ''' </summary>
    Dim Sections As New List(Of JalveRix.clsLibrary.lstItem)
    ''' <summary>
    ''' Invoice group id/name pairs. They serve the fldgroup column the same way Sections serves the
    ''' section column.
    ''' </summary>
    Dim InvoiceGroups As New List(Of JalveRix.clsLibrary.lstItem)
    ''' <summary>
    ''' Set after the first pass through the Activated handler. It stops Loading from running twice
    ''' and lets a year change reload the grid only once the columns exist.
    ''' </summary>
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' Set by edits, sorts and deletes, and cleared only at the end of a Save that threw no error.
    ''' btOK_Click reads it to decide whether to close.
    ''' </summary>
    Dim blnChanged As Boolean = False
    ''' <summary>
    ''' Fixed code/description pairs filled in Loading. The grid shows the descriptions, and Save
    ''' stores the matching code.
    ''' </summary>
    Dim CampingBarometer As New List(Of JalveRix.clsLibrary.lstItem)
    Dim cm As New JalveRix.clCommon


    ''' <summary>
    ''' Replaces the form caption, tooltips and button texts with _TL texts only when _ML is true;
    ''' otherwise the designer texts stay. Errors are reported and not rethrown.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(2802)
                mnBtNew.ToolTipText = _TL(2803)
                mnbtSave.ToolTipText = _TL(2804)
                mnbtDelete.ToolTipText = _TL(2805)
                mnBtPrint.ToolTipText = _TL(2806)
                mnBTPreview.ToolTipText = _TL(2807)
                btok.Text = _TL(2808)
                btcancel.Text = _TL(2809)
                ToolStripLabel1.Text = _TL(3208)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the description for a code by linear search, returning the first match. For example, 3
    ''' gives "Kampeerauto", and a code with no entry gives an empty string.
    ''' </summary>
    Private Function SETCampingBarometer(ByVal lID As Long) As String
        SETCampingBarometer = ""
        For Each x In CampingBarometer
            If x.GetID = lID Then
                SETCampingBarometer = x.GetDescription
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Makes grid text usable as a SQL whole number. Anything Long.TryParse rejects, such as empty
    ''' text, "2.5" or "12a", becomes "0"; valid input is written back in invariant culture.
    ''' </summary>
    Private Function IntegerLiteral(ByVal value As String) As String
        Dim n As Long
        If Long.TryParse(value, n) Then
            Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function
    ''' <summary>
    ''' Reads the number in the user's culture and writes it in invariant culture, so SQL always
    ''' gets a dot as decimal separator. Under a Dutch culture "2,5" becomes "2.5" and "1.250,5"
    ''' becomes "1250.5"; text that does not parse, including empty text, becomes "0".
    ''' </summary>
    Private Function DecimalLiteral(ByVal value As String) As String
        Dim d As Double
        If Double.TryParse(value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.CurrentCulture, d) Then
            Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function
    ''' <summary>
    ''' Reverse of SETCampingBarometer, using an exact, case-sensitive match on the description. An
    ''' empty cell or unknown text gives 0, which Save stores as fldcbcode.
    ''' </summary>
    Private Function GetCampingBarometer(ByVal lDescription As String) As Integer
        GetCampingBarometer = 0
        For Each x In CampingBarometer
            If x.GetDescription = lDescription Then
                GetCampingBarometer = x.GetID
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Expects an open connection. It appends to CampingBarometer, Sections and InvoiceGroups
    ''' without clearing them, so it must run only once per form; the Loaded flag in the Activated
    ''' handler ensures this.
    ''' </summary>
    Private Sub Loading(ByVal dbconn As ADODB.Connection)
        Try

            Me.Cursor = Cursors.WaitCursor
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("1", "Tent", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("2", "Tourcaravan", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("3", "Kampeerauto", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("4", "verhuurcaravan", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("5", "bungalow/chalet", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("6", "Trekkershut", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("7", "Vaste Jaarplaats", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("71", "Jaarplaats (vaste construtie)", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("72", "Jaarplaats (verhuurcaravan", "", 0))
            CampingBarometer.Add(New JalveRix.clsLibrary.lstItem("73", "Jaarplaats (Trekkers funct.", "", 0))
            ' Joins the descriptions as "|Tent|Tourcaravan|...". The leading pipe is removed when
            ' this becomes the combo list.
            Dim cbstring As String = ""
            For Each item In CampingBarometer
                cbstring = cbstring & "|" & item.GetDescription
            Next
            ' Lets pending window messages, such as showing the wait cursor, run before the
            ' queries block the UI thread.
            Application.DoEvents()
            Me.SuspendLayout()
            Dim rs As New ADODB.Recordset
            Dim procedures As New ZenneRo.Procedures
            ' Sections come back ordered by fldsort and then id, which sets their order in the
            ' section combo list.
            rs.Open(" SElECT fldsectionid, fldsectionname from tblsections order by fldsort,fldsectionid", dbconn)
            Do While rs.EOF = False
                Dim x As New JalveRix.clsLibrary.lstItem(rs("fldsectionid").Value, rs("fldsectionname").Value, "", 0)
                Sections.Add(x)
                rs.MoveNext()
            Loop
            rs.Close()
            ' Invoice groups are read once with a forward-only cursor, ordered by id.
            rs.Open("select fldid,fldgroup from tblinvoicegroup order by fldid", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            Do While rs.EOF = False
                InvoiceGroups.Add(New JalveRix.clsLibrary.lstItem(rs("fldid").Value, rs("fldgroup").Value, "", 0))
                rs.MoveNext()
            Loop
            rs.Close()

            With vs
                ' Drawing stays off while columns are built and rows are loaded; the Finally block
                ' turns it back on even after an error.
                .Redraw = False
                .Styles.Alternate.BackColor = Color.LightYellow
                ' Columns 0 to 31 are fixed. Save's linked-setting loop starts at 32 and Loading
                ' appends the Setting columns after them, so adding a fixed column means moving
                ' that start index.
                .Cols.Count = 32
                .Cols(0).Name = "fixed"
                .Cols("fixed").Width = 15
                .Cols(1).Name = "fldobjectid"
                .Cols("fldobjectid").Visible = False
                .Cols(2).Name = "fldobjectname"
                .Cols("fldobjectname").Caption = IIf(_ML = True, _TL(2810), "Object")
                .Cols("fldobjectname").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(3).Name = "fldlayoutname"
                .Cols("fldlayoutname").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

                .Cols(4).Name = "fldsectionname"
                ' The displayed value in this column is a section name. Save maps it back to an id
                ' with ColComboID against the same Sections list.
                .Cols("fldsectionname").ComboList = procedures.BuildColCombo(Sections)
                .Cols("fldsectionname").Caption = IIf(_ML = True, _TL(2811), "Sectie")

                .Cols(5).Name = "fldicyid"
                .Cols("fldicyid").Caption = "ICY id"
                .Cols("fldicyid").DataType = GetType(System.Int64)

                .Cols("fldicyid").Visible = False

                .Cols(6).Name = "fldgroup"
                .Cols("fldgroup").Caption = "Factuur groep"
                .Cols("fldgroup").ComboList = procedures.BuildColCombo(InvoiceGroups)
                .Cols(7).Name = "fldinternetchanged"
                .Cols("fldinternetchanged").Caption = IIf(_ML = True, _TL(2812), "Internet")
                .Cols("fldinternetchanged").DataType = GetType(Boolean)
                .Cols("fldinternetchanged").Visible = True
                .Cols(8).Name = "fld1P"
                .Cols("fld1P").Caption = IIf(_ML = True, _TL(2813), "1p")
                .Cols("fld1P").DataType = Type.GetType("System.Single")
                .Cols("fld1P").Visible = Not ST1(68) ' itt sleutl2
                .Cols("fld1P").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(9).Name = "fld2P"
                .Cols("fld2P").Caption = IIf(_ML = True, _TL(2814), "2p")
                .Cols("fld2P").DataType = Type.GetType("System.Single")
                .Cols("fld2P").Visible = Not ST1(68)
                .Cols("fld2P").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(10).Name = "fldobjectsize"
                .Cols("fldobjectsize").Caption = IIf(_ML = True, _TL(2815), "m²")
                .Cols(11).Name = "fldmaxlenght"
                .Cols("fldmaxlenght").Caption = IIf(_ML = True, _TL(2816), "Lengte")
                .Cols(12).Name = "fldmaxwidth"
                .Cols("fldmaxwidth").Caption = IIf(_ML = True, _TL(2817), "Breedte")
                .Cols(13).Name = "fldmaxdepth"
                .Cols("fldmaxdepth").Caption = IIf(_ML = True, _TL(3073), "Diepgang")
                ' Chooses which size columns show for ST2(147). Case 0 hides length, width and
                ' depth; case 1 also hides m²; case 2 hides only m². Any other value leaves all
                ' four visible.
                Select Case ST2(147)
                    Case 0
                        .Cols("fldlayoutname").Caption = IIf(_ML = True, _TL(2818), "Grondplan")
                        .Cols("fldmaxlenght").Visible = False
                        .Cols("fldmaxwidth").Visible = False
                        .Cols("fldmaxdepth").Visible = False
                    Case 1
                        .Cols("fldlayoutname").Caption = IIf(_ML = True, _TL(2818), "Grondplan")
                        .Cols("fldobjectsize").Visible = False
                        .Cols("fldmaxlenght").Visible = False
                        .Cols("fldmaxwidth").Visible = False
                        .Cols("fldmaxdepth").Visible = False
                    Case 2
                        .Cols("fldlayoutname").Caption = IIf(_ML = True, _TL(2818), "Grondplan")
                        .Cols("fldobjectsize").Visible = False
                End Select


                ' Each of the five free text columns shows only when its ST1 setting is true. Save
                ' stores their non-empty values as extra info rows.
                .Cols(14).Name = "txt1"
                .Cols("txt1").Caption = IIf(_ML = True, _TL(2819), "txt 1")
                .Cols("txt1").Visible = ST1(162)
                .Cols(15).Name = "txt2"
                .Cols("txt2").Caption = IIf(_ML = True, _TL(2820), "txt 2")
                .Cols("txt2").Visible = ST1(163)
                .Cols(16).Name = "txt3"
                .Cols("txt3").Caption = IIf(_ML = True, _TL(2821), "txt 3")
                .Cols("txt3").Visible = ST1(164)
                .Cols(17).Name = "txt4"
                .Cols("txt4").Caption = IIf(_ML = True, _TL(2822), "txt 4")
                .Cols("txt4").Visible = ST1(165)
                .Cols(18).Name = "txt5"
                .Cols("txt5").Caption = IIf(_ML = True, _TL(2823), "txt 5 ")
                .Cols("txt5").Visible = ST1(166)
                .Cols(19).Name = "cb"
                .Cols("cb").Caption = "Camping barometer"
                ' The barometer column follows ST1(208) but is built and saved either way.
                If ST1(208) = False Then
                    .Cols("cb").Visible = False
                Else
                    .Cols("cb").Visible = True
                End If
                ' Substring(1) drops the leading pipe. The list always has ten entries, so the
                ' string is never empty here.
                .Cols("cb").ComboList = cbstring.Substring(1)

                .Cols(20).Name = "fldcatlocation"
                .Cols("fldcatlocation").Caption = "CAT locatie"
                .Cols("fldcatlocation").Visible = ST1(255)
                .Cols("fldcatlocation").DataType = GetType(System.Int64)
                .Cols(21).Name = "fld3cxextention"
                .Cols("fld3cxextention").Caption = "3cx Extention"
                .Cols("fld3cxextention").Visible = ST1(257)
                .Cols("fld3cxextention").DataType = GetType(System.Int64)

                ' Columns 22 to 28 stay hidden. They only carry position and font values, which
                ' Save writes back with 0 used for any non-numeric text.
                .Cols(22).Name = "fldleft"
                .Cols("fldleft").Caption = "left"
                .Cols("fldleft").Visible = False
                .Cols("fldleft").DataType = GetType(System.Int64)
                .Cols(23).Name = "fldtop"
                .Cols("fldtop").Caption = "top"
                .Cols("fldtop").Visible = False
                .Cols("fldtop").DataType = GetType(System.Int64)
                .Cols(24).Name = "fldfontname"
                .Cols("fldfontname").Caption = "fontname"
                .Cols("fldfontname").Visible = False
                .Cols("fldfontname").DataType = GetType(System.String)
                .Cols(25).Name = "fldfontbold"
                .Cols("fldfontbold").Caption = "fontbold"
                .Cols("fldfontbold").Visible = False
                .Cols("fldfontbold").DataType = GetType(System.Int64)
                .Cols(26).Name = "fldfontitalic"
                .Cols("fldfontitalic").Caption = "fontitalic"
                .Cols("fldfontitalic").Visible = False
                .Cols("fldfontitalic").DataType = GetType(System.Int64)
                .Cols(27).Name = "fldfontunderline"
                .Cols("fldfontunderline").Caption = "underline"
                .Cols("fldfontunderline").Visible = False
                .Cols("fldfontunderline").DataType = GetType(System.Int64)
                .Cols(28).Name = "fldfontstrikethru"
                .Cols("fldfontstrikethru").Caption = "strikethru"
                .Cols("fldfontstrikethru").Visible = False
                .Cols("fldfontstrikethru").DataType = GetType(System.Int64)
                .Cols(29).Name = "fldfontsize"
                .Cols("fldfontsize").Caption = "size"
                .Cols("fldfontsize").Visible = True
                .Cols("fldfontsize").DataType = GetType(System.Single)
                .Cols(30).Name = "fldnis"
                .Cols("fldnis").Caption = "NIS"
                .Cols("fldnis").Visible = True
                .Cols("fldnis").DataType = Type.GetType("System.Boolean")
                .Cols(31).Name = "fldexcludecount"
                .Cols("fldexcludecount").Caption = "Geen telling"
                .Cols("fldexcludecount").Visible = True
                .Cols("fldexcludecount").DataType = Type.GetType("System.Boolean")


                Dim rsSettings As New ADODB.Recordset
                Dim iCol As Integer

                ' Adds one Boolean column for each non-deleted linked-detail row, in fldsort
                ' order, named "Setting" plus the linked id; id 12 gives "Setting12". Save reads
                ' the id back from that name.
                rsSettings.Open(" SELECT fldlinkedid, fldtext from tblobjectlinkeddetail where flddeleted = 0 order by fldsort", dbconn)
                Do While rsSettings.EOF = False
                    .Cols.Add()
                    iCol = .Cols.Count - 1
                    .Cols(iCol).Name = "Setting" & rsSettings("fldlinkedid").Value
                    .Cols(iCol).Caption = rsSettings("fldtext").Value
                    .Cols(iCol).DataType = Type.GetType("System.Boolean")
                    rsSettings.MoveNext()

                Loop
                rsSettings.Close()
                ' Rows are filled while drawing is still off and after every column, including the
                ' Setting columns, exists.
                Loadobjects(dbconn)
            End With
            Me.ResumeLayout()


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.Redraw = True
        End Try
        ' Runs after errors too, because the Catch block handles the exception instead of
        ' rethrowing it.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Fires on every activation, but the Loaded guard keeps loading to the first one. Loaded
    ''' becomes true even when Loading reported an error, because Loading catches its own
    ''' exceptions.
    ''' </summary>
    Private Sub frmobjects_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If Loaded = False Then
                Application.DoEvents()
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Loading(dbconn)
                mysql.Close(dbconn)
                Loaded = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes every grid row from row 1 onward (row 0 is the header), including hidden rows. It
    ''' expects an open connection and ends by clearing blnChanged when nothing threw.
    ''' </summary>
    Private Sub Save(ByVal dbconn As ADODB.Connection)
        ' Moves focus off the grid so that a cell still being edited is finished before its value
        ' is read.
        Me.ToolStrip1.Focus()
        Application.DoEvents()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim cmd As String
            Dim objectsinsert1 As String = ""
            Dim objectlinkedinsert1 As String = ""
            Dim objectextrainfoinsert1 As String = ""
            Dim objectsectioninsert As String = ""
            Dim i, iColumn As Integer
            ' The year starts from the combo text and is replaced by txtYear when that holds a
            ' number.
            Dim year As Integer = CInt(Val(cbYear.Text))
            If txtYear.Text.Length > 0 And IsNumeric(txtYear.Text) Then
                year = CInt(txtYear.Text)
            End If
            Dim intSectionid As Integer
            Dim strtext As String
            Dim objectid As Long
            Dim procedures As New ZenneRo.Procedures
            Dim intinvoicegroup As Integer
            Dim t As Object
            ' Starts the main progress bar with the row count plus one; each row then adds one to
            ' its value.
            cm.SetPBMain("Bewaren", vs.Rows.Count + 1)

            With vs
                objectsectioninsert = ""
                For i = 1 To .Rows.Count - 1

                    ' The main form is used through an Object variable, so pbmain is reached by
                    ' late binding.
                    t = JalveRix.clGlobal.Mainform
                    t.pbmain.value += 1
                    ' An id of 0 marks a row that has never been saved, such as one made by
                    ' newobject.
                    objectid = .GetDataDisplay(i, "fldobjectid")
                    intSectionid = procedures.ColComboID(Sections, .GetDataDisplay(i, "fldsectionname"))
                    intinvoicegroup = procedures.ColComboID(InvoiceGroups, vs(i, "fldgroup"))
                    ' Builds one value tuple whose order must match the column list in both the
                    ' insert and the replace statements. The layout id comes from a subquery on
                    ' the layout name and is 0 when no layout matches, and an empty object name is
                    ' stored as "?".
                    strtext = "(" & Trim(Str(objectid)) _
                    & ",ifnull((select fldlayoutid from tbllayouts where fldlayoutname = '" & vs.GetDataDisplay(i, "fldlayoutname").Replace("\", "\\").Replace("'", "\'") & "'),'0')" _
                    & ",'" & IIf(vs.GetDataDisplay(i, "fldobjectname").Length > 0, vs.GetDataDisplay(i, "fldobjectname").Replace("\", "\\").Replace("'", "\'"), "?") _
                    & "'" _
                    & ",0"
                    ' Str puts a leading space before positive numbers, so Trim is needed to keep
                    ' the literal clean.
                    strtext = strtext & "," & Trim(Str(intSectionid)) & "," & Trim(Str(intinvoicegroup)) _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldleft")), .GetDataDisplay(i, "fldleft"), "0") _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldtop")), .GetDataDisplay(i, "fldtop"), "0") _
                    & ",100,100"
                    ' An empty or non-numeric font size is stored as 10.
                    If .GetDataDisplay(i, "fldfontsize").Length = 0 Then
                        strtext = strtext & ",10"
                    Else
                        strtext = strtext & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldfontsize")), Trim(Str(.GetDataDisplay(i, "fldfontsize"))), "10")
                    End If
                    strtext = strtext & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldfontbold")), .GetDataDisplay(i, "fldfontbold"), "0") _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldfontitalic")), .GetDataDisplay(i, "fldfontitalic"), "0")
                    strtext = strtext & ",'" & .GetDataDisplay(i, "fldfontname").Replace("\", "\\").Replace("'", "\'") & "'" _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldfontunderline")), .GetDataDisplay(i, "fldfontunderline"), "0") _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldfontstrikethru")), .GetDataDisplay(i, "fldfontstrikethru"), "0") _
                    & ",''"

                    ' The row index becomes fldsort, so the grid's current order is what gets
                    ' stored. A hidden row gets flddeleted 1; for example, hidden row 5 adds
                    ' ",5,1".
                    strtext = strtext & "," & i _
                    & "," & IIf(.Rows(i).Visible, "0", "1") _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fld1p")) _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fld2p")) _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fldobjectsize")) _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fldmaxlenght")) _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fldmaxwidth")) _
                    & "," & DecimalLiteral(.GetDataDisplay(i, "fldmaxdepth"))


                    ' Booleans become 1 or 0, and the barometer description becomes its code.
                    ' Empty or invalid CAT location, extension and ICY id all become 0.
                    strtext = strtext & "," & IIf(vs(i, "fldinternetchanged") = True, "1", "0") _
                    & "," & GetCampingBarometer(vs(i, "cb")) _
                    & "," & IntegerLiteral(.GetDataDisplay(i, "fldcatlocation")) _
                    & "," & IntegerLiteral(.GetDataDisplay(i, "fld3cxextention")) _
                    & "," & IIf(IsNumeric(.GetDataDisplay(i, "fldicyid")), .GetDataDisplay(i, "fldicyid"), "0") _
                    & "," & IIf(vs(i, "fldnis") = True, 1, 0) _
                    & "," & IIf(vs(i, "fldexcludecount") = True, 1, 0) _
                    & ")"
                    ' New rows are inserted one at a time so that their generated id can be read
                    ' back. The id is written into the row, so a second Save takes the replace
                    ' path, and the section, text and linked rows below use the real id.
                    If objectid = 0 Then
                        cmd = " insert INTO tblobjects (fldobjectid,fldlayoutid,fldobjectname,fldobjecttype,fldsection,fldgroupid,fldleft,fldtop,fldwidth,fldheight,fldfontsize,fldfontbold,fldfontitalic,fldfontname,fldfontunderline,fldfontstrikethru,fldpicture,fldsort,flddeleted,fld1p,fld2p,fldobjectsize,fldmaxlenght,fldmaxwidth,fldmaxdepth,fldinternetchanged,fldcbcode,fldcatlocation,fld3cxextention,fldicyid,fldnis,fldexcludecount)values" _
                        & strtext & ";"
                        dbconn.Execute(cmd)
                        objectid = mysql.GetInsertID(dbconn, "")
                        .SetData(i, "fldobjectid", objectid)

                    Else
                        ' Existing rows are collected into one multi-row MySQL REPLACE, which
                        ' swaps out the stored row that has the same key.
                        If objectsinsert1.Length = 0 Then
                            objectsinsert1 = " replace INTO tblobjects (fldobjectid,fldlayoutid,fldobjectname,fldobjecttype,fldsection,fldgroupid,fldleft,fldtop,fldwidth,fldheight,fldfontsize,fldfontbold,fldfontitalic,fldfontname,fldfontunderline,fldfontstrikethru,fldpicture,fldsort,flddeleted,fld1p,fld2p,fldobjectsize,fldmaxlenght,fldmaxwidth,fldmaxdepth,fldinternetchanged,fldcbcode,fldcatlocation,fld3cxextention,fldicyid,fldnis,fldexcludecount)values" & strtext
                        Else
                            objectsinsert1 = objectsinsert1 & "," & strtext
                        End If
                    End If
                    ' Collects one section link per row for the chosen year, hidden rows included,
                    ' always using the id after any insert above.
                    If objectsectioninsert.Length = 0 Then
                        objectsectioninsert = "replace into tblobjectsections (fldyear,fldobjectid,fldsectionid)values(" & year _
                        & "," & objectid _
                        & "," & intSectionid _
                        & ")"
                    Else
                        objectsectioninsert = objectsectioninsert & ",(" & year _
                        & "," & objectid _
                        & "," & intSectionid _
                        & ")"
                    End If


                    ' Only non-empty text cells are stored. flditem is the text column number from
                    ' 1 to 5.
                    For iText = 1 To 5
                        Dim s As String = .GetDataDisplay(i, "txt" & iText)
                        If s.Length > 0 Then
                            If objectextrainfoinsert1.Length = 0 Then
                                objectextrainfoinsert1 = "insert into tblobjectextrainfo (fldobjectid,flditem,fldtext)values(" & objectid & "," & iText & ",'" & s.Replace("\", "\\").Replace("'", "\'") & "')"
                            Else
                                objectextrainfoinsert1 = objectextrainfoinsert1 & ",(" & objectid & "," & iText & ",'" & s.Replace("\", "\\").Replace("'", "\'") & "')"
                            End If
                        End If
                    Next

                    ' Only cells in the Setting columns that display "True" are stored.
                    ' Substring(7) strips the word "Setting", so "Setting12" gives linked id 12.
                    For iColumn = 32 To .Cols.Count - 1
                        Dim c As String = .GetDataDisplay(i, iColumn)
                        If c = "True" Then
                            Dim intlinkedid As Long = Val(.Cols(iColumn).Name.Substring(7))
                            If objectlinkedinsert1.Length = 0 Then
                                objectlinkedinsert1 = " INSERT INTO tblobjectlinked (fldobjectid,fldlinkedid)values(" & objectid & "," & intlinkedid & ")"
                            Else
                                objectlinkedinsert1 = objectlinkedinsert1 & ",(" & objectid & "," & intlinkedid & ")"
                            End If
                        End If
                    Next

                Next
                ' Runs after the loop, so all new rows already exist and only known ids are
                ' replaced.
                If objectsinsert1.Length > 0 Then
                    dbconn.Execute(objectsinsert1 & ";")
                End If
                If objectsectioninsert.Length > 0 Then
                    ' The year's links are deleted and rewritten only when at least one row
                    ' exists. With an empty grid, the earlier links for that year stay.
                    dbconn.Execute("delete from tblobjectsections where fldyear = " & year & ";")
                    dbconn.Execute(objectsectioninsert & ";")
                End If


                ' The whole table is emptied and then refilled only from grid rows, so any object
                ' without a row in the grid loses its extra texts. tblobjectlinked below is
                ' handled the same way.
                dbconn.Execute("delete from tblobjectextrainfo;")
                If objectextrainfoinsert1.Length > 0 Then
                    dbconn.Execute(objectextrainfoinsert1 & ";")
                End If

                dbconn.Execute("DELETE FROM tblobjectlinked;")
                If objectlinkedinsert1.Length > 0 Then
                    dbconn.Execute(objectlinkedinsert1 & ";")
                End If


            End With
            ' Reached only when every statement above ran without an exception.
            blnChanged = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs whether or not the save succeeded. It sets row 217 of tblsettings1 for terminal
            ' 0 to 1 and resets the progress bar.
            Dim Settings As String
            Settings = " update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid = " & 217 & ";"
            dbconn.Execute(Settings)
            cm.ResetPBMain()
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any finished cell edit marks the grid as changed.
    ''' </summary>
    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        blnChanged = True
    End Sub

    ''' <summary>
    ''' Saves without closing the form.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Try

            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a row with id "0" so that Save inserts it, and sets the numeric fields to 0. It then
    ''' scrolls to the new row; blnChanged stays unchanged until a cell is edited.
    ''' </summary>
    Private Sub newobject()
        With vs
            Dim i As Integer
            .Rows.Add()
            i = .Rows.Count - 1
            .SetData(i, "fldobjectid", "0")
            .SetData(i, "fld1p", "0")
            .SetData(i, "fld2p", "0")
            .SetData(i, "fldobjectsize", "0")
            .SetData(i, "fldmaxlenght", "0")
            .SetData(i, "fldmaxwidth", "0")
            .SetData(i, "fldmaxdepth", "0")
            .TopRow = i
        End With

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtNew.Click
        newobject()
    End Sub
    ''' <summary>
    ''' Row 0 is the header, so nothing happens unless a data row is selected. The row is only
    ''' hidden here; Save later stores it with flddeleted 1, and until then reloading brings it
    ''' back.
    ''' </summary>
    Private Sub Delete(ByVal dbconn As ADODB.Connection)
        Try
            If vs.Row > 0 Then
                If MsgBox(IIf(_ML = True, _TL(2825), "Verwijderen?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, IIf(_ML = True, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                    Dim objectid As Long = vs.GetDataDisplay(vs.Row, "fldobjectid")
                    Dim rs As New ADODB.Recordset
                    ' Counts reservations on the object. A count of 0 hides the row at once; any
                    ' other count asks a second time, with No as the default button.
                    rs.Open(" SELECT count(fldobjectid) as qty from tblreservationobjects where fldobjectid = " & objectid & ";", dbconn)
                    If rs("qty").Value = 0 Then
                        blnChanged = True
                        vs.Rows(vs.Row).Visible = False
                    Else
                        If MsgBox(IIf(_ML = True, _TL(2824), "Er zijn reserveringen op dit object!. Verwijderen is niet mogelijk!") & vbLf & "Toch verwijderen?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, IIf(_ML = True, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                            blnChanged = True
                            vs.Rows(vs.Row).Visible = False
                        End If
                    End If
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub mnbtDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtDelete.Click
        Try

            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Delete(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting blnChanged first means it can be false afterward only if Save reached its end
    ''' without an exception. Because Save catches its own errors, a failed save leaves the form
    ''' open instead of closing it.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click

        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            blnChanged = True
            Save(dbconn)
            mysql.Close(dbconn)
            If blnChanged = False Then Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid through PrintFlex. The preview handler below makes exactly the same call.
    ''' </summary>
    Private Sub mnBtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtPrint.Click
        Dim clp As New JalveRix.clPrintPreview
        clp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub mnBTPreview_ButtonClick(sender As Object, e As System.EventArgs) Handles mnBTPreview.ButtonClick
        Dim clp As New JalveRix.clPrintPreview
        clp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    ''' <summary>
    ''' Prints the whole form instead of just the grid.
    ''' </summary>
    Private Sub mnbtNew1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNew1.Click
        Dim clp As New JalveRix.clPrintPreview
        clp.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Sorts ascending on column 2, the object name. The AfterSort handler then marks a change, and
    ''' because Save stores the row index as fldsort, the new order is kept after saving.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        vs.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 2)
    End Sub

    ''' <summary>
    ''' Merges or unmerges the toolbar depending on the window state whenever the size changes.
    ''' </summary>
    Private Sub frmobjects_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes any toolbar merge into the main form before the form closes.
    ''' </summary>
    Private Sub frmobjects_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Fills the year list from 2000 to MaxYear + 1, selects the current year and copies it into
    ''' txtYear. Loaded is still false at this point, so that selection does not trigger a reload;
    ''' if the current year is outside the range, nothing is selected and txtYear keeps its value.
    ''' </summary>
    Private Sub frmobjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If clGlobal.VIRTUAL = True Then mnBTPreview.Visible = False
        Translate()
        Dim i As Integer
        Dim actyear As Integer = Now.Year
        For i = 2000 To MaxYear + 1
            cbYear.Items.Add(i)
            If i = actyear Then
                cbYear.SelectedIndex = cbYear.Items.Count - 1
                txtYear.Text = cbYear.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any sort changes the stored order, because Save writes the row index as fldsort.
    ''' </summary>
    Private Sub vs_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles vs.AfterSort
        blnChanged = True

    End Sub

    ''' <summary>
    ''' Reloads the rows for the chosen year only after the first load has built the grid.
    ''' </summary>
    Private Sub cbYear_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbYear.SelectedIndexChanged
        If Loaded = True Then
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Loadobjects(dbconn)
            mysql.Close(dbconn)
        End If
    End Sub

    ''' <summary>
    ''' The ?. operator gives Nothing when no choice comes back, which leaves the year unchanged.
    ''' Otherwise both year controls are set, and a different selection reloads the grid through the
    ''' index-change handler.
    ''' </summary>
    Private Sub btYear_Click(sender As Object, e As System.EventArgs) Handles btYear.Click
        Dim tmpResult As String = cm.SelectFromList(cbYear)?.ToString
        If Not IsNothing(tmpResult) Then
            txtYear.Text = tmpResult
            cbYear.SelectedItem = CInt(Val(tmpResult))
        End If
    End Sub

    Private Sub vs_Click(sender As Object, e As EventArgs) Handles vs.Click

    End Sub
End Class
