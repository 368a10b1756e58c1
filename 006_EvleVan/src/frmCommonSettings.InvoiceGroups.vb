' Handles several actions on the common settings form: picking reservation-status colours, editing
' the reset-password documents, copying a booking link, and loading and saving invoice groups in
' the vsInvoiceGroup grid. Several buttons share a handler and carry their own key in Tag as two
' parts split on a semicolon. loadInvoiceGroup fills grid rows from tblinvoicegroup, with each row
' number equal to the record's fldid. saveInvoiceGroup writes every grid row back, using the row
' number as fldid. Template and document cells hold lstItem values that pair an id with display
' text.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Imports JalveRix.prsHotel
Imports EvleVan.prsSetup
Imports System.Math
Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    Private Sub btchange_color(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProspect.Click, btAfgewerkt.Click, btAangekomenBetaald.Click, btBetaald.Click, btwebpending.Click, btVoorbehoud.Click, btVoorlopig.Click, btDefinitief.Click, btAangekomen.Click, btStatusSpecial01.Click, btStatusSpecial10.Click, btStatusSpecial09.Click, btStatusSpecial08.Click, btStatusSpecial07.Click, btStatusSpecial06.Click, btStatusSpecial05.Click, btStatusSpecial04.Click, btStatusSpecial03.Click, btStatusSpecial02.Click, btArrival.Click, btDeparture.Click
        ' Cancelling the dialog leaves the button colour and the stored settings unchanged.
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        sender.BackColor = ColorDialog1.Color
        ' The Tag holds "status;setting". The colour goes into ReservationStatus, and its ARGB
        ' integer is stored in ST2 at the index from the tag.
        Dim legend = Split(sender.Tag, ";")
        Dim rs As ResStatus = legend(0)
        Dim setting As S2 = legend(1)
        ReservationStatus(rs) = sender.BackColor
        ST2(setting) = ReservationStatus(rs).ToArgb
    End Sub

    Private Sub bookdirectresetpassword(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbookdirectresetpassworden.Click, btbookdirectresetpasswordfr.Click, btbookdirectresetpasswordde.Click, btbookdirectresetpasswordnl.Click, btbookdirectresetpassworddk.Click
        ' The Tag holds "controlName;index". The first part names a control inside
        ' grResetPasswords whose Text is passed to the editor, together with the ST2 value at the
        ' second part.
        Dim legend = Split(CType(sender, Button).Tag, ";")
        Dim edit As New ValdeNia.editor
        edit.GetDocument(ST2(legend(1)), Me.grResetPasswords.Controls.Item(legend(0)).Text)
    End Sub

    Private Sub btBookdirectKopieLinktomodule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBookdirectKopieLinktomodule.Click
        ' For key ABC and language nl, the text after the base URL becomes
        ' /bookdirect.php?key=ABC&lg=nl.
        Dim link = Me.txtbookdirecturl.Text & "/bookdirect.php?key=" & Me.txtbookdirectkey.Text & "&lg=" & Me.cbBookDirectLinkLanguage.Text
        Clipboard.SetText(link)
    End Sub

    Private Sub Invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Invoice.Click
    End Sub

    Private Sub loadInvoiceGroup(ByVal dbconn As Connection)
        ' The subqueries fetch the template name from the fldid 0, terminal 0 row of
        ' tblinvoicesettings, and the letter name from tbldefaultletters, which is empty when no
        ' letter matches.
        Dim sqlstring As String = "select fldid, fldstart, fldgroup, fldtemplate,flddoc,(select fldvalue from tblinvoicesettings where fldid = 0 and fldtemplate = tblinvoicegroup.fldtemplate and fldterminal = 0) as template,ifnull((select fldlettername from tbldefaultletters where fldletterid = tblinvoicegroup.flddoc),'') as document, fldaccountnumber from tblinvoicegroup order by fldid;"
        Dim rs As New ADODB.Recordset
        rs.Open(sqlstring, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
        ' The extra row is the header. Each record lands on the row equal to its fldid, so the ids
        ' are expected to fit within this count.
        vsInvoiceGroup.Rows.Count = rs.RecordCount + 1
        While Not rs.EOF
            vsInvoiceGroup(CInt(rs.Fields("fldid").Value), "fldgroup") = rs.Fields("fldgroup").Value
            vsInvoiceGroup(CInt(rs.Fields("fldid").Value), "fldstart") = rs.Fields("fldstart").Value
            ' Appending "" turns a null template name into an empty string.
            vsInvoiceGroup(CInt(rs.Fields("fldid").Value), "fldtemplate") = New lstItem(rs.Fields("fldtemplate").Value, rs.Fields("template").Value & "")
            vsInvoiceGroup(CInt(rs.Fields("fldid").Value), "flddoc") = New lstItem(rs.Fields("flddoc").Value, rs.Fields("document").Value)
            vsInvoiceGroup(CInt(rs.Fields("fldid").Value), "fldaccountnumber") = rs.Fields("fldaccountnumber").Value
            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    Private Sub saveInvoiceGroup(ByVal dbconn As ADODB.Connection)
        Try
            ' With AllowAddNew off, the grid's blank new-row line is not part of Rows.Count and so
            ' is not saved. The Finally block turns it back on.
            vsInvoiceGroup.AllowAddNew = False
            Dim i As Integer = 1
            For i = 1 To vsInvoiceGroup.Rows.Count - 1
                Dim lstTemplate As Integer = 0
                Dim lstDoc As Integer = 0
                ' A cell that holds no lstItem makes the cast fail, and the id then stays 0.
                Try
                    lstTemplate = CType(vsInvoiceGroup(i, "fldtemplate"), lstItem).GetID
                Catch ex As Exception
                End Try
                Try
                    lstDoc = CType(vsInvoiceGroup(i, "flddoc"), lstItem).GetID
                Catch ex As Exception
                End Try
                ' An empty or non-numeric start value throws here. The outer handler catches it,
                ' and the remaining rows are not saved.
                Dim i2 As Integer = vsInvoiceGroup(i, "fldstart")
                ' Only the first row's start and template are also copied into ST2.
                If i = 1 Then
                    ST2(292) = i2
                    ST2(164) = lstTemplate
                End If
                ' Replace into overwrites the group whose id equals the row number, or inserts it.
                ' Backslashes are doubled before quotes are escaped, so O'Brien becomes O\'Brien
                ' without the added backslash being doubled.
                Dim sqlstring = "replace into tblinvoicegroup(fldid,fldgroup,fldstart,fldtemplate,flddoc,fldaccountnumber)value(" & i & ",'" & CStr(vsInvoiceGroup(i, "fldgroup")).Replace("\", "\\").Replace("'", "\'") & "'," & i2 & "," & lstTemplate & "," & lstDoc & ",'" & CStr(vsInvoiceGroup(i, "fldaccountnumber")).Replace("\", "\\").Replace("'", "\'") & "');"
                dbconn.Execute(sqlstring)
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vsInvoiceGroup.AllowAddNew = True
        End Try
    End Sub
    Private Sub vsInvoiceGroup_CellButtonClick(ByVal sender As Object, ByVal e As RowColEventArgs) Handles vsInvoiceGroup.CellButtonClick
        ' The template list is read from the database on every click, through a connection opened
        ' here and closed after the read.
        If sender.Cols(e.Col).Name = "fldtemplate" Then
            Dim lstTemplate As New ComboBox
            Dim dbconn = mysql.open("", "", "", "", True)
            Try
                Dim rs As New Recordset
                rs.Open(" SELECT fldvalue,fldtemplate from tblinvoicesettings where fldid = 0;", dbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                While Not rs.EOF
                    lstTemplate.Items.Add(New lstItem(rs.Fields("fldtemplate").Value, rs.Fields("fldvalue").Value))
                    rs.MoveNext()
                End While
                rs.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False)
            End Try
            ' The connection is closed even when reading fails.
            mysql.Close(dbconn)
            Dim lst = CM.SelectFromList(lstTemplate)
            ' When no item comes back, the cell keeps its current template.
            If Not IsNothing(lst) Then
                sender(e.Row, e.Col) = lst
            End If
        ElseIf sender.Cols(e.Col).Name = "flddoc" Then
            ' The existing id and description are passed to the editor. The cell is then replaced
            ' with a new lstItem built from those two values.
            Dim lstDoc As lstItem = sender(e.Row, e.Col)
            Dim docid As Long = lstDoc.GetID
            Dim letter As String = lstDoc.GetDescription
            Dim edit As New ValdeNia.editor
            edit.GetDocument(docid, letter)
            sender(e.Row, e.Col) = New lstItem(docid, letter)
        End If
    End Sub
    Private Sub tbOptional_Click(sender As Object, e As EventArgs) Handles tbOptional.Click

    End Sub

End Class
