' Writes the settings form's list grids (titles, advertising, customer criteria, payment methods)
' to database tables and handles the form's toolbar, print, product-pick and save buttons. Each
' save routine walks grid rows from 1 to the last row and decides per row by the row's Visible
' flag and by whether the cell already holds a clsLibrary.lstItem. User text always travels as
' positional parameters through ExecuteWithParams, while sort positions, IDs and delete flags are
' concatenated as numbers. The delete buttons only hide rows, so the hiding has to happen before a
' save for it to reach the database. The OK and Save handlers open a connection, hand it to
' SaveCommonSettings and close it afterwards.
Imports JalveRix.clGlobal
Imports JalveRix
Imports JalveRix.clCommon


Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds each value, in order, to the next ? placeholder as an unnamed adVarWChar input
    ''' parameter, so the number and order of values must match the placeholders in sSQL. A Nothing
    ''' value is sent as an empty string. The declared size is the text length but at least 1, so
    ''' "abc" gets size 3 and "" gets size 1.
    ''' </summary>
    Private Sub ExecuteWithParams(ByVal dbconn As ADODB.Connection, ByVal sSQL As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbconn
        cmd.CommandText = sSQL
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each v As String In values
            If v Is Nothing Then v = ""
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, v.Length), v))
        Next
        cmd.Execute()
    End Sub

#Region "Titles"
    ''' <summary>
    ''' Rebuilds tbltitles from the grid with one multi-row insert. For example, row 1 "Mr" with a
    ''' blank language, row 2 hidden and row 3 "Dr" with "EN" give "(?,1,id),(?,3,id)" with values
    ''' {"Mr","Dr"}. fldsort is the grid row index, so hidden or empty rows leave gaps in the sort
    ''' numbers.
    ''' </summary>
    Private Sub SaveTitles(ByVal dbconn As ADODB.Connection)
        Try
            Dim i As Integer
            vsTitles.AllowAddNew = False
            Dim sSQL As String = ""
            Dim titleValues As New List(Of String)

            i = 1
            For i = 1 To (vsTitles.Rows.Count - 1)
                Dim sTitle As String = vsTitles(i, 2)
                If Not IsNothing(sTitle) Then
                    If sTitle.Length > 0 AndAlso vsTitles.Rows(i).Visible Then
                        Dim sLang As String = vsTitles(i, 1)
                        ' A blank language cell falls back to the description of the first entry
                        ' in Languages. The description is then passed with Languages to
                        ' CM.FindIdInItems, and the result is written as fldlanguage.
                        If String.IsNullOrEmpty(sLang) Then sLang = Languages.Item(0).GetDescription
                        If sSQL.Length > 0 Then sSQL = sSQL & ","
                        sSQL = sSQL & "(?"
                        titleValues.Add(sTitle)
                        sSQL = sSQL & "," & i
                        sSQL = sSQL & "," & CM.FindIdInItems(Languages, sLang) & ")"
                    End If
                End If
            Next
            ' When no row qualifies, sSQL stays empty and the table is left as it was, including
            ' its old titles.
            If sSQL.Length > 0 Then
                sSQL = " insert into tbltitles (fldtitle,fldsort,fldlanguage)values" & sSQL & ";"

                ' The delete and the insert share one transaction. If either fails, both are
                ' rolled back and the exception is rethrown to the outer Catch, so the previous
                ' titles survive.
                dbconn.BeginTrans()
                Try
                    dbconn.Execute(" delete from tbltitles;")
                    ExecuteWithParams(dbconn, sSQL, titleValues.ToArray())
                    dbconn.CommitTrans()
                Catch
                    dbconn.RollbackTrans()
                    Throw
                End Try
            End If
        Catch ex As Exception
            ' Errors are reported here and not rethrown, so the caller carries on with whatever it
            ' does next.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' AllowAddNew is switched off for the loop and restored in Finally, even when an error
            ' occurs.
            vsTitles.AllowAddNew = True
        End Try
    End Sub
#End Region
#Region "Advertising"
    ''' <summary>
    ''' Rows whose cell holds an lstItem are updated by their ID. Any other cell value is treated as
    ''' a new entry and inserted. Hidden rows are kept in the table with flddeleted = 1, and a new
    ''' row hidden before saving is still inserted, already flagged as deleted.
    ''' </summary>
    Private Sub SaveAdvertising(ByVal dbconn As ADODB.Connection)
        Try
            Dim i As Integer
            Dim Deleted As Byte
            Dim value As Object
            Dim SQL As String
            Dim ID As Long
            vsAdvertising.AllowAddNew = False
            i = 1
            For i = 1 To (vsAdvertising.Rows.Count - 1)
                Deleted = 0
                If Not vsAdvertising.Rows(i).Visible Then Deleted = 1
                value = vsAdvertising(i, 1)
                If TypeOf (value) Is clsLibrary.lstItem Then
                    SQL = " update tblreclame set fldsort = " & i & _
                    ",fldreclame = ?" & _
                    ",flddeleted = " & Deleted & _
                    " WHERE fldreclameid = " & DirectCast(value, JalveRix.clsLibrary.lstItem).GetID & ";"
                    'write to database
                    ExecuteWithParams(dbconn, SQL, DirectCast(value, JalveRix.clsLibrary.lstItem).GetDescription)
                Else
                    ' The insert passes 0 for the ID column. GetInsertID is then read on the same
                    ' connection to obtain the generated key.
                    SQL = " INSERT INTO tblreclame (fldreclameid,fldreclame,fldsort,flddeleted)values(0,?," & i & "," & Deleted & ");"
                    ExecuteWithParams(dbconn, SQL, CStr(value))
                    ID = mysql.GetInsertID(dbconn, "")
                    ' Writing the ID back into the cell as an lstItem means a second save in the
                    ' same session updates this row instead of inserting it again.
                    vsAdvertising(i, 1) = New clsLibrary.lstItem(ID, value, "", 0)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsAdvertising.AllowAddNew = True
        End Try
    End Sub
#End Region
#Region "Customer Criteria"
    ''' <summary>
    ''' Same update-or-insert scheme as advertising, applied to tblcustomerlinkeddetail with
    ''' fldlinkedid as the key.
    ''' </summary>
    Private Sub SaveCustomerCriteria(ByVal dbconn As ADODB.Connection)
        Try
            Dim i As Integer
            Dim Deleted As Byte
            Dim value As Object
            Dim SQL As String
            Dim ID As Long

            vsCusCrit.AllowAddNew = False
            i = 1
            For i = 1 To (vsCusCrit.Rows.Count - 1)
                Deleted = 0
                If Not vsCusCrit.Rows(i).Visible Then Deleted = 1
                value = vsCusCrit(i, 1)
                If TypeOf (value) Is clsLibrary.lstItem Then
                    SQL = " update tblcustomerlinkeddetail set fldsort = " & i & _
                    ",fldtext = ?" & _
                    ",flddeleted = " & Deleted & _
                    " WHERE fldlinkedid = " & DirectCast(value, JalveRix.clsLibrary.lstItem).GetID & ";"
                    'write to database
                    ExecuteWithParams(dbconn, SQL, DirectCast(value, JalveRix.clsLibrary.lstItem).GetDescription)
                    ' Hiding a criterion keeps its detail row (flagged as deleted) but removes
                    ' every tblcustomerlinked row that carries the same fldlinkedid.
                    If Deleted = 1 Then
                        dbconn.Execute("DELETE FROM tblcustomerlinked WHERE fldlinkedid = " & DirectCast(value, JalveRix.clsLibrary.lstItem).GetID & ";")
                    End If
                Else
                    SQL = " INSERT INTO tblcustomerlinkeddetail (fldlinkedid,fldtext,fldsort,flddeleted)values(0,?," & i & "," & Deleted & ");"
                    ExecuteWithParams(dbconn, SQL, CStr(value))
                    ID = mysql.GetInsertID(dbconn, "")
                    ' The cell becomes an lstItem with the new ID, so later saves take the update
                    ' branch.
                    vsCusCrit(i, 1) = New clsLibrary.lstItem(ID, CStr(value), "", 0)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsCusCrit.AllowAddNew = True
        End Try
    End Sub
#End Region
#Region "Payment Methods"
    ''' <summary>
    ''' Same update-or-insert scheme for tblpaymethods. In addition, the grid's "description" column
    ''' is saved as flddescription.
    ''' </summary>
    Private Sub SavePayMethods(ByVal dbconn As ADODB.Connection)
        Try
            Dim i As Integer
            Dim Deleted As Byte
            Dim value As Object
            Dim SQL As String
            Dim ID As Long
            Dim sDesc As String
            vsPay.AllowAddNew = False
            i = 1
            For i = 1 To (vsPay.Rows.Count - 1)
                Deleted = 0
                If Not vsPay.Rows(i).Visible Then Deleted = 1
                value = vsPay(i, 1)
                If TypeOf (value) Is clsLibrary.lstItem Then
                    ' The two placeholders are fldmethod and then flddescription. The values
                    ' passed below follow that order.
                    SQL = "update tblpaymethods set fldsort = " & i & _
                    ",fldmethod = ?" & _
                    ",flddeleted = " & Deleted & _
                    ",flddescription = ?" & _
                    " WHERE fldpayid = " & DirectCast(value, JalveRix.clsLibrary.lstItem).GetID & ";"
                    'write to database
                    ExecuteWithParams(dbconn, SQL, DirectCast(value, JalveRix.clsLibrary.lstItem).GetDescription, vsPay(i, "description") & "")
                Else
                    sDesc = value
                    ' A new payment method is inserted with fixed literal values for fldcassysid,
                    ' fldaccount and fldshopid. Only the sort position, the text, the delete flag
                    ' and the description come from the grid.
                    SQL = "INSERT INTO tblpaymethods(fldpayid,fldsort,fldmethod,flddeleted,fldcassysid,fldaccount,fldshopid,flddescription)values(0," & i & ",?," & Deleted & ",0,58000000,0,?);"
                    ExecuteWithParams(dbconn, SQL, sDesc, vsPay(i, "description") & "")
                    ID = mysql.GetInsertID(dbconn, "")
                    vsPay(i, 1) = New clsLibrary.lstItem(ID, sDesc, "", 0)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsPay.AllowAddNew = True
        End Try
    End Sub
#End Region
#Region "Comment on RES"
    ''' <summary>
    ''' The print and preview handlers differ only in the second argument to PrintForm: False here,
    ''' True for preview.
    ''' </summary>
    Private Sub mnbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        Dim PP As clPrintPreview = New clPrintPreview
        PP.PrintForm(Me, False)
    End Sub

    Private Sub mnbtPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPreview.Click
        Dim PP As clPrintPreview = New clPrintPreview
        PP.PrintForm(Me, True)
    End Sub
#End Region
#Region "Energy"
    ''' <summary>
    ''' Opens a connection, passes the paired text box's text to CM.SelectProduct and stores the
    ''' result in a fixed ST2 slot. The connection is closed in Finally whether or not the call
    ''' fails.
    ''' </summary>
    Private Sub btEnergy1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy1_1.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(167) = CM.SelectProduct(dbconn, txtEnergy1_1.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as btEnergy1_1, storing the result in slot 168.
    ''' </summary>
    Private Sub btEnergy1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy1_2.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(168) = CM.SelectProduct(dbconn, txtEnergy1_2.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    ''' <summary>
    ''' The slots are not contiguous between groups: 167/168, 172/173, 177/178 and 182/183.
    ''' </summary>
    Private Sub btEnergy2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy2_1.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(172) = CM.SelectProduct(dbconn, txtEnergy2_1.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btEnergy2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy2_2.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(173) = CM.SelectProduct(dbconn, txtEnergy2_2.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btEnergy3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy3_1.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(177) = CM.SelectProduct(dbconn, txtEnergy3_1.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btEnergy3_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy3_2.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(178) = CM.SelectProduct(dbconn, txtEnergy3_2.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btEnergy4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy4_1.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(182) = CM.SelectProduct(dbconn, txtEnergy4_1.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btEnergy4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnergy4_2.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(183) = CM.SelectProduct(dbconn, txtEnergy4_2.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
#End Region
#Region "Savings"
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            ' If saving throws, the connection is closed in Catch, the restart message is not
            ' shown and the form stays open.
            dbconn = Me.mysql.open("", "", "", "", True)
            SaveCommonSettings(dbconn)
            mysql.Close(dbconn)
            ' Clearing dbconn after a successful close stops the Catch from closing it a second
            ' time if the message box or Close throws.
            dbconn = Nothing
            MessageBox.Show("Het is aan te raden om het programma opnieuw op te starten.", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves exactly as OK does, but leaves the form open and shows no message.
    ''' </summary>
    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = Me.mysql.open("", "", "", "", True)
            SaveCommonSettings(dbconn)
            mysql.Close(dbconn)
            dbconn = Nothing
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub
#End Region
#Region "Payment Methods"
    ''' <summary>
    ''' Only hides the selected payment row, and the deletion is recorded at save time. Row 0 is
    ''' excluded by the Row &gt; 0 check. A row whose lstItem has ID 1 is refused, while rows not
    ''' yet saved (plain text cells) can always be hidden.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            If vsPay.Row > 0 Then
                Dim value As Object = vsPay(vsPay.Row, 1)
                Dim Delete As Boolean = True
                If TypeOf (value) Is clsLibrary.lstItem Then
                    If DirectCast(value, JalveRix.clsLibrary.lstItem).GetID = 1 Then Delete = False 'cash can't be deleted
                End If
                If Delete Then
                    vsPay.Rows(vsPay.Row).Visible = False
                Else
                    ' The message box title is chosen by IIf on _ML, either _TL(17) or the fixed
                    ' text.
                    MsgBox("Cash kan niet verwijderd worden!", MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub
#End Region
#Region "Insurrance"
    ''' <summary>
    ''' Same product-selection pattern as the energy buttons, storing the result in ST2 slot 90.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ST2(90) = CM.SelectProduct(dbconn, txtInsurrance.Text, CType(255, enTypeProduct), False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
#End Region
#Region "Customer criteria"
    ''' <summary>
    ''' Hides the selected criterion. SaveCustomerCriteria later turns the hidden row into
    ''' flddeleted = 1 and removes its linked rows.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            If vsCusCrit.Row > 0 Then vsCusCrit.Rows(vsCusCrit.Row).Visible = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "Advertising"
    ''' <summary>
    ''' Hides the selected advertising row. It is kept in the table but flagged as deleted at save
    ''' time.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Try
            If vsAdvertising.Row > 0 Then vsAdvertising.Rows(vsAdvertising.Row).Visible = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "Titles"
    ''' <summary>
    ''' Hides the selected title. Because SaveTitles deletes all rows and reinserts only visible
    ''' ones, a hidden title disappears from the table when saved.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Try
            If vsTitles.Row > 0 Then vsTitles.Rows(vsTitles.Row).Visible = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "reservation types"
    ''' <summary>
    ''' The blnLoading check stops this handler from acting while the form sets the check box during
    ''' loading. Otherwise the new state is stored in ST1 slot 82 and cbReservationType is passed to
    ''' CM.InsertReservationType.
    ''' </summary>
    Private Sub chkTariffYear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTariffYear.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(82) = chkTariffYear.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub
    ''' <summary>
    ''' Same as the yearly option, using ST1 slot 83.
    ''' </summary>
    Private Sub chkTariffSeason_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTariffSeason.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(83) = chkTariffSeason.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub
    ''' <summary>
    ''' Same as the yearly option, using ST1 slot 84.
    ''' </summary>
    Private Sub chkTariffPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTariffPeriod.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(84) = chkTariffPeriod.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub
    ''' <summary>
    ''' Same as the yearly option, using ST1 slot 85.
    ''' </summary>
    Private Sub chkTarifDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTarifDay.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(85) = chkTarifDay.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub
#End Region

End Class
