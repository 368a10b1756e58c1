' Builds the invoice layout editor from a stored template and writes its free labels back to the
' database. LoadItems clears the design sheet, has clSetup fill the shared InvoiceTemplate array,
' then places the labels read from tblfields and applies the detail grid's position, column
' widths, header captions and fonts. Stored positions and sizes are in twips and are divided by 15
' to get pixels, while SaveFields multiplies by 15 again. LoadLogo sizes the logo box from the
' same InvoiceTemplate array, so it depends on the template having been loaded first.
Imports ADODB
Imports JalveRix
Imports ZenneRo
Imports JalveRix.clGlobal

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Loading Template"
    Private Sub LoadItems(ByVal dbconn As ADODB.Connection, ByVal lTemplate As Byte)
        Dim RSFields As ADODB.Recordset = Nothing
        Dim styles As C1.Win.C1FlexGrid.CellStyle
        Dim FontStyle As Byte
        Dim wtext As String
        Try
            ' blnLoading stays True until the whole template is applied and is only reset at the
            ' end of the Try block.
            blnLoading = True
            'first clear all
            vsDetail.Parent = Me.template
            piclogo.Parent = Me.template
            ' The loop counts down because disposing a label removes it from Sheet.Controls, which
            ' would shift the later indexes in a forward loop.
            For i As Integer = Sheet.Controls.Count - 1 To 0 Step -1
                If TypeOf Sheet.Controls(i) Is Label Then Sheet.Controls(i).Dispose()
            Next
            Sheet.Controls.Clear()
            vsDetail.Parent = Me.Sheet
            Me.piclogo.Parent = Me.Sheet
            Me.chkLogo.Checked = False
            Me.chkArticle.Checked = False

            Me.cbPage.SelectedIndex = -1
            Me.LoadInit()
            Dim stp As New clSetup
            ' This fills InvoiceTemplate, which every later read in this method and in LoadLogo
            ' relies on.
            stp.LoadInvoiceTemplate(dbconn, lTemplate)

            'load printer info
            If Not (VIRTUAL) Then
                PR.LoadPrinters(Me.cbPrinters, ST3(26))
            Else
                cbPrinters.Text = ST3(26)
            End If

            PR.LoadPaperBins(cbBins, CByte(ST2(114)))
            ' The stored page width is in twips. For example, 11910 / 15 = 794 selects page entry
            ' 0. Any width matching neither value sizes Sheet directly from entries 1 and 2
            ' instead.
            If InvoiceTemplate(1) / 15 = 794 Then
                cbPage.SelectedIndex = 0
            ElseIf InvoiceTemplate(1) / 15 = 561 Then
                cbPage.SelectedIndex = 1
            Else
                Me.Sheet.Width = CInt(InvoiceTemplate(1) / 15)
                Me.Sheet.Height = CInt(InvoiceTemplate(2) / 15)
            End If

            RSFields = New ADODB.Recordset
            ' Only fldtype 0 rows for this template are read, which matches what SaveFields
            ' writes.
            RSFields.Open(" SELECT * from tblfields where fldtype = " & CStr(0) & " AND fldtemplate = " & CStr(lTemplate) & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            Do Until RSFields.EOF
                wtext = ""
                ' The fldid range picks where the label text comes from. Ids below 50 use
                ' clstSociety, 50 to 99 use clstInvoice and 100 to 199 use clstCustomer. For
                ' example, fldid 120 is looked up in clstCustomer, while 200 and above take the
                ' text stored in fldtext.
                If RSFields.Fields("fldid").Value < 50 Then
                    wtext = CheckID(Me.clstSociety, RSFields.Fields("fldid").Value)
                ElseIf RSFields.Fields("fldid").Value < 100 Then
                    wtext = CheckID(Me.clstInvoice, RSFields.Fields("fldid").Value)
                ElseIf RSFields.Fields("fldid").Value < 200 Then
                    wtext = CheckID(Me.clstCustomer, RSFields.Fields("fldid").Value)
                Else
                    wtext = RSFields.Fields("fldtext").Value
                End If
                FontStyle = PR.GetFontStyle(RSFields.Fields("fldfontbold").Value, RSFields.Fields("fldfontitalic").Value, RSFields.Fields("fldfontunderline").Value, RSFields.Fields("fldfontstrikethru").Value)
                Call AddItem(RSFields.Fields("fldid").Value, wtext, RSFields.Fields("fldleft").Value, RSFields.Fields("fldtop").Value, _
                             RSFields.Fields("fldfontname").Value, RSFields.Fields("fldfontsize").Value, FontStyle, RSFields.Fields("fldfontcolor").Value)
                RSFields.MoveNext()
            Loop
            RSFields.Close()

            'load detailgrif font and size
            With Me.vsDetail
                ' Location and size use entries 18/19 and 72/73, converted from twips to pixels
                ' the same way as the labels.
                .Location = New Drawing.Point(InvoiceTemplate(18) / 15, InvoiceTemplate(19) / 15)
                .Size = New Drawing.Size(InvoiceTemplate(72) / 15, InvoiceTemplate(73) / 15)
                .Cols(0).Width = InvoiceTemplate(12) / 15
                .Cols(1).Width = InvoiceTemplate(13) / 15
                .Cols(2).Width = InvoiceTemplate(14) / 15
                .Cols(3).Width = InvoiceTemplate(15) / 15
                .Cols(4).Width = InvoiceTemplate(16) / 15
                .Cols(5).Width = InvoiceTemplate(17) / 15

                .Cols(0).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(0).Caption = InvoiceTemplate(6)
                .Cols(1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(1).Caption = InvoiceTemplate(7)
                .Cols(2).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(2).Caption = InvoiceTemplate(8)
                .Cols(3).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(3).Caption = InvoiceTemplate(9)
                .Cols(4).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(4).Caption = InvoiceTemplate(10)
                .Cols(5).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols(5).Caption = InvoiceTemplate(11)

                ' Each header style takes seven consecutive template entries in the order font
                ' name, size, colour, bold, italic, underline, strikeout. col0 uses 27 to 33, and
                ' each later column is shifted by seven, up to col5 at 62 to 68.
                styles = .Styles.Add("col0")
                styles.Font = New Drawing.Font(InvoiceTemplate(27), CSng(InvoiceTemplate(28)), PR.GetFontStyle(InvoiceTemplate(30), InvoiceTemplate(31), InvoiceTemplate(32), InvoiceTemplate(33)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(29))
                styles = .Styles.Add("col1")
                styles.Font = New Drawing.Font(InvoiceTemplate(34), CSng(InvoiceTemplate(35)), PR.GetFontStyle(InvoiceTemplate(37), InvoiceTemplate(38), InvoiceTemplate(39), InvoiceTemplate(40)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(36))
                styles = .Styles.Add("col2")
                styles.Font = New Drawing.Font(InvoiceTemplate(41), CSng(InvoiceTemplate(42)), PR.GetFontStyle(InvoiceTemplate(44), InvoiceTemplate(45), InvoiceTemplate(46), InvoiceTemplate(47)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(43))
                styles = .Styles.Add("col3")
                styles.Font = New Drawing.Font(InvoiceTemplate(48), CSng(InvoiceTemplate(49)), PR.GetFontStyle(InvoiceTemplate(51), InvoiceTemplate(52), InvoiceTemplate(53), InvoiceTemplate(54)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(50))
                styles = .Styles.Add("col4")
                styles.Font = New Drawing.Font(InvoiceTemplate(55), CSng(InvoiceTemplate(56)), PR.GetFontStyle(InvoiceTemplate(58), InvoiceTemplate(59), InvoiceTemplate(60), InvoiceTemplate(61)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(57))
                styles = .Styles.Add("col5")
                styles.Font = New Drawing.Font(InvoiceTemplate(62), CSng(InvoiceTemplate(63)), PR.GetFontStyle(InvoiceTemplate(65), InvoiceTemplate(66), InvoiceTemplate(67), InvoiceTemplate(68)), GraphicsUnit.Point)
                styles.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(64))
                ' StyleFixed applies these fonts to the fixed header cells only, so the captions
                ' set above show them.
                .Cols(0).StyleFixed = .Styles("col0")
                .Cols(1).StyleFixed = .Styles("col1")
                .Cols(2).StyleFixed = .Styles("col2")
                .Cols(3).StyleFixed = .Styles("col3")
                .Cols(4).StyleFixed = .Styles("col4")
                .Cols(5).StyleFixed = .Styles("col5")
            End With
            'load description label
            Me.lblDetail.ForeColor = Drawing.Color.FromArgb(InvoiceTemplate(22))
            ' The detail label uses the same seven-value layout, starting at entry 20.
            Me.lblDetail.Font = New Drawing.Font(InvoiceTemplate(20), CSng(InvoiceTemplate(21)), PR.GetFontStyle(InvoiceTemplate(23), InvoiceTemplate(24), InvoiceTemplate(25), InvoiceTemplate(26)), GraphicsUnit.Point)
            'check if logo must be printed
            If InvoiceTemplate(3) Then Me.chkLogo.Checked = True

            Me.chkDetailLine.Checked = InvoiceTemplate(71)
            Me.cbQTYPrints.SelectedIndex = InvoiceTemplate(5)
            Me.cbTickets.SelectedIndex = InvoiceTemplate(70)
            Me.chkTVA.Checked = InvoiceTemplate(69)
            Me.chkDrawLine.Checked = InvoiceTemplate(78)
            ' A missing entry 76 is defaulted to "1", which converts to True, so the article box
            ' is checked unless the template says otherwise.
            If IsNothing(InvoiceTemplate(76)) Then InvoiceTemplate(76) = "1"
            Me.chkArticle.Checked = InvoiceTemplate(76)

            Me.chkConditions.Checked = InvoiceTemplate(77)


            blnLoading = False
        Catch ex As Exception
            ' Errors are reported through the shared handler and are not rethrown, so a failed
            ' load leaves the form partly filled.
            Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' If an error struck while reading, this closes the recordset that the normal path
            ' would have closed.
            If Not RSFields Is Nothing AndAlso RSFields.State = ObjectStateEnum.adStateOpen Then RSFields.Close()
        End Try
    End Sub
#End Region

#Region "Save Template"
    ''' <summary>
    ''' Shows customerlogo.bmp from GlobalDir at the template's position and width, keeping the
    ''' image's aspect ratio.
    ''' </summary>
    Private Sub LoadLogo()
        Dim intwidth As Integer
        Try
            If My.Computer.FileSystem.FileExists(IO.Path.Combine(GlobalDir, "customerlogo.bmp")) Then
                ' The flag is set while the logo is moved and resized and cleared once sizing is
                ' done.
                blnpictureloading = True
                Me.piclogo.Location = New Drawing.Point(InvoiceTemplate(74) / 15, InvoiceTemplate(75) / 15)
                ' AutoSize first makes the box take the image's natural size, so the width/height
                ' ratio can be measured before switching to stretching.
                Me.piclogo.SizeMode = PictureBoxSizeMode.AutoSize
                Me.piclogo.Load(IO.Path.Combine(GlobalDir, "customerlogo.bmp"))
                intwidth = InvoiceTemplate(4) / 15
                ' A stored width below 25 pixels falls back to 100. For example, 300 twips gives
                ' 20 pixels, which becomes 100, and a 2:1 image then gets a height of 50.
                If intwidth < 25 Then intwidth = 100
                Me.logoCoefficient = Me.piclogo.Width / Me.piclogo.Height
                Me.piclogo.SizeMode = PictureBoxSizeMode.StretchImage
                Me.piclogo.Width = intwidth
                ' Height is derived from the width and the saved ratio, so the image is not
                ' distorted when stretched.
                Me.piclogo.Height = (Me.piclogo.Width / Me.logoCoefficient)
                ' These record the size just applied.
                LastLogoWidth = Me.piclogo.Width
                LastLogoHeight = Me.piclogo.Height
                Me.piclogo.Visible = True
                blnpictureloading = False
            Else
                ' The message text comes from _TL when _ML is set, otherwise from the fixed
                ' fallback strings.
                MsgBox(IIf(_ML, _TL(2640), "no picture available!"), MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
            End If

        Catch ex As Exception
            Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes every Label on Sheet as one multi-row INSERT into tblfields with fldtype 0. Each
    ''' Label's Tag must hold its field id; a Label without a Tag throws. When Sheet holds no
    ''' Labels, nothing is written.
    ''' </summary>
    Private Sub SaveFields(ByVal dbconn As ADODB.Connection, ByVal lTemplate As Integer)

        ' Row tuples are joined with commas; the leading comma is skipped for the first one.
        Dim wstrim As String = ""
        For Each conti As Object In Me.Sheet.Controls
            If TypeOf (conti) Is System.Windows.Forms.Label Then
                If wstrim.Length > 0 Then wstrim += ","
                wstrim += "(" & CStr(0)
                wstrim += "," & CType(conti, Label).Tag.ToString
                ' Backslashes are doubled before quotes are escaped, so the backslash added in
                ' front of each quote is not doubled again.
                wstrim += ",'" & CType(conti, Label).Text.Replace("\", "\\").Replace("'", "\'") & "'"
                ' Pixels are multiplied by 15 back to twips, the reverse of the division in
                ' LoadItems. For example, X = 40 is stored as 600.
                wstrim += "," & CStr(CType(conti, Label).Location.X * 15)
                wstrim += "," & CStr(CType(conti, Label).Location.Y * 15)

                wstrim += ",'" & CType(conti, Label).Font.Name.Replace("\", "\\").Replace("'", "\'") & "'"
                ' Str always uses a period as the decimal separator whatever the culture, and Trim
                ' removes the leading space Str adds for positive numbers.
                wstrim += "," & Trim(Str(CType(conti, Label).Font.Size))
                ' In Visual Basic, CInt of a Boolean gives -1 for True and 0 for False, so these
                ' flags are stored as -1 or 0.
                wstrim += "," & CInt(CType(conti, Label).Font.Bold)
                wstrim += "," & CInt(CType(conti, Label).Font.Italic)
                wstrim += "," & CInt(CType(conti, Label).Font.Underline)
                wstrim += "," & CInt(CType(conti, Label).Font.Strikeout)
                wstrim += "," & CType(conti, Label).ForeColor.ToArgb
                ' The values are appended in the same order as the column list in the INSERT
                ' below, so adding a field means changing both places.
                wstrim += "," & CStr(lTemplate) & ")"
            End If
        Next
        If wstrim.Length = 0 Then Exit Sub
        wstrim = "INSERT INTO tblfields (fldtype, fldid,fldtext, fldleft, fldtop, fldfontname, fldfontsize, fldfontbold," _
         + "fldfontitalic,fldfontunderline,fldfontstrikethru,fldfontcolor,fldtemplate)" _
         + "values" + wstrim + ";"

        ' This only inserts rows; it does not remove rows already stored for lTemplate.
        dbconn.Execute(wstrim)
    End Sub
#End Region

End Class
