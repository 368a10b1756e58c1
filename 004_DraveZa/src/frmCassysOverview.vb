' Shows the articles sold in a chosen date range, in a C1FlexGrid with totals per group and a
' grand total, for either the Cassys or the Shop product. GetOverview picks the connection
' settings and date strings by Type, runs one parameterised ADODB query over MySQL, fills the grid
' row by row and then adds subtotals. The From and Till fields hold the range: they start at
' today, and btCalendar resets them and reruns GetOverview. The print buttons print the grid as it
' stands, and the toolbar is merged into the main form's toolbar while the form is open.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Imports ADODB
Public Class frmCassysOverview
    ''' <summary>
    ''' Chooses the connection settings and the date format that GetOverview uses, so it must be set
    ''' before Load runs.
    ''' </summary>
    Public Type As clGlobal.enTypeProduct = clGlobal.enTypeProduct.Cassys
    Private LocalHost As String = ""
    Private LocalDatabase As String = ""
    Private LocalUID As String
    Private LocalPWD As String
    ''' <summary>
    ''' From and Till are both inclusive; when they are equal, only that single day is shown.
    ''' </summary>
    Private From As Date = Now.Date
    Private Till As Date = Now.Date
    Private mysql As New clMySQL
    Private cm As New clCommon
    ''' <summary>
    ''' Merges ToolStrip1 according to the current WindowState; FormClosing undoes this with
    ''' RevertMerge on the main form's toolstrip.
    ''' </summary>
    Private Sub frmCassysOverview_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmCassysOverview_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmCassysOverview_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' In VIRTUAL mode only direct printing through btPrint stays available.
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        GetOverview()
    End Sub
    ''' <summary>
    ''' With Allproducts False, detail rows whose fldPercentage is 100 are left out; True keeps
    ''' them. The grid is cleared and rebuilt on every call.
    ''' </summary>
    Private Sub GetOverview(Optional Allproducts As Boolean = False)
        Dim Command As String = ""
        Dim CNCassys As ADODB.Connection = Nothing
        Dim rs As Recordset = New Recordset
        Try
            ' The period text is also put into the printed title by btPrint and btPreview.
            If From = Till Then
                txtPeriod.Text = From
            Else
                txtPeriod.Text = From & " <-> " & Till
            End If

            Dim OFrom As String = ""
            Dim OTill As String = ""
            vs.Tree.Column = 1
            ' Removes the subtotal rows from the previous run so that totals are not stacked on
            ' top of old ones.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

            If Type = clGlobal.enTypeProduct.Cassys Then
                Me.Text = "Overzicht Cassys"
                ' Host, database, user and password are read from fixed ST3 slots that differ per
                ' product.
                LocalHost = clGlobal.ST3(69)
                LocalDatabase = clGlobal.ST3(70)
                LocalUID = clGlobal.ST3(71)
                LocalPWD = clGlobal.ST3(72)
                ' The upper bound is the day after Till, used with "<". For From = Till =
                ' 2024-03-05, the query takes rows from "2024-03-05 " plus ST3(73) up to, but not
                ' including, "2024-03-06 " plus ST3(73).
                OFrom = Format(From, "yyyy-MM-dd") & " " & clGlobal.ST3(73)
                OTill = Format(Till.AddDays(1), "yyyy-MM-dd") & " " & clGlobal.ST3(73)

            ElseIf Type = clGlobal.enTypeProduct.Shop Then
                Me.Text = "Overzicht winkel"
                LocalHost = clGlobal.ST3(82)
                LocalDatabase = clGlobal.ST3(83)
                LocalUID = clGlobal.ST3(84)
                LocalPWD = clGlobal.ST3(85)
                ' For Shop, plain dates are used, so 2024-03-05 to 2024-03-05 covers "2024-03-05"
                ' <= fldDateTime < "2024-03-06".
                OFrom = Format(From, "yyyy-MM-dd")
                OTill = Format(Till.AddDays(1), "yyyy-MM-dd")
            End If
            If Not Allproducts Then
                Command = " SELECT tblBackupOfficialDetail.fldDescription,SUM(fldQTY) as QTY, SUM(fldQTY*fldPrice) as totalprice, fldGroupname,tblBackupOfficialDetail.fldPLU, fldPrice"
                Command = Command & " FROM tblBackupOfficial LEFt JOIN tblBackupOfficialdetail ON tblBackupOfficial.fldBonnumber= tblBackupOfficialdetail.fldBonnumber LEFT JOIN tblArticles ON tblBackupOfficialDetail.fldPLU = tblArticles.fldPLU LEFT JOIN tblGroups ON tblArticles.fldGroep = tblGroups.fldGroupID "
                Command = Command & " WHERE tblBackupOfficial.fldDatetime >= ? "
                Command = Command & " AND tblBackupOfficial.fldDateTime < ? "
                Command = Command & " AND fldPercentage <> 100 "
                Command = Command & " GROUP BY fldGroep,fldPLu, fldDescription, fldPrice "
                Command = Command & " ORDER BY fldGroep,fldPLU, fldDescription "
            Else
                Command = " SELECT tblBackupOfficialDetail.fldDescription,SUM(fldQTY) as QTY, SUM(fldQTY*fldPrice) as totalprice, fldGroupname,tblBackupOfficialDetail.fldPLU, fldPrice"
                Command = Command & " FROM tblBackupOfficial LEFt JOIN tblBackupOfficialdetail ON tblBackupOfficial.fldBonnumber= tblBackupOfficialdetail.fldBonnumber LEFT JOIN tblArticles ON tblBackupOfficialDetail.fldPLU = tblArticles.fldPLU LEFT JOIN tblGroups ON tblArticles.fldGroep = tblGroups.fldGroupID "
                Command = Command & " WHERE tblBackupOfficial.fldDatetime >= ? "
                Command = Command & " AND tblBackupOfficial.fldDateTime < ? "
                Command = Command & " GROUP BY fldGroep,fldPLu, fldDescription, fldPrice "
                Command = Command & " ORDER BY fldGroep,fldPLU, fldDescription "
            End If

            CNCassys = mysql.open(LocalHost, LocalDatabase, LocalUID, LocalPWD, True)
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = CNCassys
            cmd.CommandText = Command
            ' Both bounds are passed as text of up to 50 characters and are bound to the two ?
            ' marks in order: pFrom first, then pTill.
            cmd.Parameters.Append(cmd.CreateParameter("pFrom", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, OFrom))
            cmd.Parameters.Append(cmd.CreateParameter("pTill", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, OTill))
            ' The static cursor supplies a usable RecordCount, which the next lines use to size
            ' the grid before filling it.
            rs.Open(cmd, , CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly, -1)
            Dim index As Integer = 1
            ' Row 0 is the header, so data starts at index 1; an empty result leaves only the
            ' header row.
            vs.Rows.Count = rs.RecordCount + 1
            Do While Not rs.EOF
                vs(index, "group") = rs.Fields("fldgroupname").Value
                vs(index, "plu") = rs.Fields("fldplu").Value
                vs(index, "description") = rs.Fields("flddescription").Value
                vs(index, "qty") = rs.Fields("qty").Value
                vs(index, "price") = rs.Fields("fldprice").Value
                vs(index, "total") = rs.Fields("totalprice").Value
                index += 1
                rs.MoveNext()
            Loop
            rs.Close()
            ' The grand total over column 6 comes first, then one "Totaal voor" row for each
            ' change in column 1.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 6, "TOTAAL :")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 6, "Totaal voor {0}")
            vs.AutoSizeCols(1)
            mysql.Close(CNCassys)
        Catch ex As Exception
            ' Closes only the objects that were actually opened, then reports the error together
            ' with the SQL text.
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If CNCassys IsNot Nothing Then mysql.Close(CNCassys)
            mysql.Errorhandler(ex.Message, ex.ToString, True, Command, 0, False, False)
        End Try
    End Sub

    Private Sub btCalendar_Click(sender As System.Object, e As System.EventArgs) Handles btCalendar.Click
        ' When Selectdates returns True, the overview is rebuilt with From and Till.
        If cm.Selectdates(From, Till) Then
            GetOverview()
        End If
    End Sub

    ''' <summary>
    ''' Sends the grid to the printer with the title "form text ==&gt; period"; btPreview differs
    ''' only in passing True to show a preview.
    ''' </summary>
    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim printpreview As New clPrintPreview
        printpreview.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, False, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub

    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim printpreview As New clPrintPreview
        printpreview.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, True, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub
End Class
