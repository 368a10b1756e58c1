' Builds and maintains the tariff screen: a tree of contract types, tariffs, years and periods,
' plus the grids and captions around it. LoadTree reads tariff names and their periods through an
' ADODB connection supplied by the caller and hangs them under one root node per enabled contract
' type, with a separate branch of tour operators and their own tariffs. Each node's Tag holds a
' TNAME, Tariff or tTO object describing what the node stands for. The Load handler opens a
' connection, sets captions, calls LoadTree and then LoadAllObjects on that same connection, and
' closes it; FormClosing undoes the toolbar merge and purges stale arrival/departure and discount
' rows.
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node keys follow fixed patterns: roots use the strings in key(), tariff nodes use the tariff
    ''' id, year nodes use id &amp; "year" &amp; year, and period nodes use id &amp; " _ " &amp;
    ''' period id. Layout is suspended for the whole rebuild and resumed at the end.
    ''' </summary>
    Private Sub LoadTree(ByVal dbconn As ADODB.Connection)
        Me.SuspendLayout()
        Dim rs As ADODB.Recordset
        Dim netps As String
        Dim nodekey As String
        Dim subkey As String
        Dim sbkey As String
        Dim rs1 As ADODB.Recordset
        Dim par1 As String
        Dim n As TreeNode()

        Dim where As String
        ' Indexed by the stored tariff type, so later lookups such as key(CInt(fldtarifftype))
        ' only find a root if the type number equals the index of its key; index 5 is never
        ' assigned.
        Dim key(8) As String

        key(1) = "year"
        key(2) = "season"
        key(3) = "period"
        key(4) = "day"
        key(6) = "midweekend"
        key(7) = "touroperator"
        key(8) = "visitor"

        With TV1
            .Nodes.Clear()
            netps = ""
            ' Each enabled ST1 flag adds a root node and one OR term on fldtarifftype. Captions
            ' come from _TL by number when _ML is set, otherwise from the Dutch literal.
            If ST1(82) Then
                .Nodes.Add(key(1), IIf(_ML, _TL(2942), "Jaarcontract"))
                netps = " fldtarifftype = " & ReservationType.Type_Year & " "
            End If

            If ST1(83) Then
                .Nodes.Add(key(2), IIf(_ML, _TL(2943), "Seizoenscontract"))
                If netps.Length > 0 Then netps = netps & " OR "
                netps = netps & " fldtarifftype = " & ReservationType.Type_SeaSon

            End If

            If ST1(84) Then
                .Nodes.Add(key(3), IIf(_ML, _TL(2944), "Periodecontract"))
                If netps.Length > 0 Then netps = netps & " OR "
                netps = netps & " fldtarifftype = " & ReservationType.Type_Period
            End If

            If ST1(85) Then
                .Nodes.Add(key(4), IIf(_ML, _TL(2945), "Dag berekening"))
                If netps.Length > 0 Then netps = netps & " OR "
                netps = netps & " fldtarifftype = " & ReservationType.Type_Day

            End If

            If ST1(87) Then
                .Nodes.Add(key(6), IIf(_ML, _TL(2946), "MidWeekEnd"))
                If netps.Length > 0 Then netps = netps & " OR "
                netps = netps & " fldtarifftype = " & ReservationType.Type_MidWeekEnd
            End If

            ' The tour operator root adds no type term; its tariffs are loaded per customer
            ' further down.
            If ST1(86) Then
                .Nodes.Add(key(7), IIf(_ML, _TL(2947), "Touroperator"))

            End If
            If ST1(88) Then
                .Nodes.Add(key(8), IIf(_ML, _TL(2948), "Bezoeker"))
                If netps.Length > 0 Then netps = netps & " OR "
                netps = netps & " fldtarifftype = " & ReservationType.VISITOR
            End If

            ' With no contract type on (or only tour operators) no type term is chosen.
            If netps.Length = 0 Then netps = "false"
            where = ""
            If txtFilter.Text.Length > 0 Then
                ' Backslashes and single quotes are doubled so the typed text stays inside the
                ' quoted LIKE pattern; % and _ typed by the user still act as wildcards.
                where = " and fldtariffname like '%" & txtFilter.Text.Replace("\", "\\").Replace("'", "''") & "%' "
            End If
            rs = New ADODB.Recordset
            ' netps limits the rows to types whose root node was added above, so the root lookup
            ' below finds a node; ordering by name keeps tariffs alphabetical within each root.
            rs.Open("SELECT fldTariffid,fldtarifftype,fldtariffname from tbltariffnames where flddeleted = 0 " & where & " and (" & netps & ") order by fldtariffname;", _
                    dbconn)
            While Not rs.EOF
                nodekey = rs.Fields("fldtariffid").Value
                .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Add(nodekey, rs.Fields("fldtariffname").Value)
                .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Item(nodekey).Tag = New TNAME(rs.Fields("fldtariffid").Value, _
                                                            CInt(rs.Fields("fldtarifftype").Value), rs.Fields("fldtariffname").Value)
                rs1 = New ADODB.Recordset
                ' Ordering by start date creates year nodes in ascending order: periods starting
                ' in 2023 and 2024 give year nodes 2023 then 2024.
                rs1.Open(" SELECT fldperiodid,fldfrom,fldtill from tbltariffperiod where fldtariffid = " & nodekey & " ORDER BY fldFrom,fldperiodid,fldTill;", dbconn)
                While Not rs1.EOF
                    subkey = nodekey & "year" & CDate(rs1.Fields("fldfrom").Value).Year
                    ' Searches the whole tree, but because the key embeds the tariff id (e.g.
                    ' "12year2024"), a match can only be this tariff's own year node.
                    n = TV1.Nodes.Find(subkey, True)
                    If n.Length = 0 Then
                        .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Item(nodekey).Nodes.Add(subkey, CDate(rs1.Fields("fldfrom").Value).Year)
                        .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Item(nodekey).Nodes.Item(subkey).Tag = New TNAME(rs.Fields("fldtariffid").Value, _
                                CInt(rs.Fields("fldtarifftype").Value), rs.Fields("fldtariffname").Value)

                    End If

                    sbkey = nodekey & " _ " & rs1.Fields("fldperiodid").Value
                    ' The caption ends with an inclusive day count: 1 July to 7 July gives
                    ' DateDiff 6, plus 1, shown as "(7)".
                    .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Add(sbkey, rs1.Fields("fldfrom").Value & " - " & rs1.Fields("fldtill").Value & "   (" & DateDiff(DateInterval.Day, rs1.Fields("fldfrom").Value, rs1.Fields("fldtill").Value) + 1 & ")")

                    .Nodes.Item(key(CInt(rs.Fields("fldtarifftype").Value))).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Item(sbkey).Tag = New Tariff(rs.Fields("fldtariffid").Value, _
                                                                        CInt(rs.Fields("fldtarifftype").Value), rs1.Fields("fldperiodid").Value, rs1.Fields("fldfrom").Value, rs1.Fields("fldtill").Value)
                    rs1.MoveNext()
                End While
                rs1.Close()
                rs.MoveNext()
            End While
            rs.Close()


            If ST1(86) Then

                rs = New ADODB.Recordset
                ' Tour operators are customers of type 3. The LEFT JOIN to contact index 0 keeps
                ' customers with no such contact; their name comes back as DBNull and becomes an
                ' empty caption below.
                rs.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name  from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 where tblcustomerids.fldtypecustomer = " & 3 & " AND tblcustomerids.flddeleted = 0 ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1", dbconn)
                While Not rs.EOF
                    nodekey = rs.Fields("fldcustomerid").Value
                    par1 = IIf(IsDBNull(rs.Fields("name").Value), "", rs.Fields("name").Value)
                    .Nodes.Item(key(7)).Nodes.Add(nodekey, par1)
                    .Nodes.Item(key(7)).Nodes.Item(nodekey).Tag = New tTO(ReservationType.TOUROPERATOR, rs.Fields("fldcustomerid").Value)

                    rs1 = New ADODB.Recordset
                    ' Loads every non-deleted tariff linked to this operator through fldto,
                    ' whatever its type; the name filter from txtFilter does not apply here.
                    rs1.Open(" SELECT fldtariffid,fldtariffname,fldtarifftype from tbltariffnames where flddeleted = 0 and fldto = " & rs.Fields("fldcustomerid").Value & ";", dbconn)
                    While Not rs1.EOF
                        subkey = rs1.Fields("fldtariffid").Value
                        .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Add(subkey, rs1.Fields("fldtariffname").Value)
                        .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Tag = New TNAME(rs1.Fields("fldtariffid").Value, CInt(rs1.Fields("fldtarifftype").Value), rs1.Fields("fldtariffname").Value)

                        Dim rs2 As New ADODB.Recordset
                        rs2.Open(" SELECT fldperiodid,fldfrom,fldtill from tbltariffperiod where fldtariffid = " & subkey & " ORDER BY fldFrom,fldTill;", dbconn)
                        While Not rs2.EOF
                            sbkey = subkey & "year" & CDate(rs2.Fields("fldfrom").Value).Year
                            ' Unlike the main branch, the year-node search is limited to this
                            ' tariff's direct children.
                            n = .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Find(sbkey, False)
                            If n.Length = 0 Then
                                .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Add(sbkey, CDate(rs2.Fields("fldfrom").Value).Year)
                                .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Item(sbkey).Tag = New TNAME(rs1.Fields("fldtariffid").Value, CInt(rs1.Fields("fldtarifftype").Value), rs1.Fields("fldtariffname").Value)

                            End If

                            Dim e As String = subkey & " _ " & rs2.Fields("fldperiodid").Value
                            .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Item(sbkey).Nodes.Add(e, rs2.Fields("fldfrom").Value & " - " & rs2.Fields("fldtill").Value)
                            ' Tour operator periods carry no day count in the caption, and their
                            ' Tariff tag takes ReservationType.TOUROPERATOR instead of the stored
                            ' type that the TNAME tags above keep.
                            .Nodes.Item(key(7)).Nodes.Item(nodekey).Nodes.Item(subkey).Nodes.Item(sbkey).Nodes.Item(e).Tag = New Tariff(rs1.Fields("fldtariffid").Value, ReservationType.TOUROPERATOR, rs2.Fields("fldperiodid").Value, rs2.Fields("fldfrom").Value, rs2.Fields("fldtill").Value)

                            rs2.MoveNext()
                        End While
                        rs2.Close()

                        rs1.MoveNext()
                    End While
                    rs1.Close()

                    rs.MoveNext()
                End While
                rs.Close()
            End If


            ' Reselects the previously chosen node after a rebuild: the first node anywhere whose
            ' key matches LastNodename is selected and its whole subtree expanded.
            If Me.LastNodename.Length > 0 Then
                n = TV1.Nodes.Find(Me.LastNodename, True)
                If Not n.Length = 0 Then
                    TV1.SelectedNode = n(0)
                    TV1.SelectedNode.ExpandAll()
                End If

            End If
        End With
        ' Clears the current tariff and cuts the price grid back to its header row.
        cTariff = Nothing
        vsprices.Rows.Count = 1
        Me.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Hands the window state and this form's toolbar to CM.MergeToolbar each time the client size
    ''' changes.
    ''' </summary>
    Private Sub frmTariff_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmTariff_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge of this form's toolbar into the main form's before the form goes away.
        System.Windows.Forms.ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
        '*********************************
        'Check for datechange objecten
        '*********************************
        Dim dbconn As ADODB.Connection
        Dim SQL As String

        Me.Cursor = Cursors.WaitCursor


        Mainform.lblstatus.text = "Opschonen van de aankomst en vertrek gegevens"
        ' Lets the status text repaint before the deletes below block the UI thread.
        Application.DoEvents()

        dbconn = mysql.open("", "", "", "", True)
        Try

            ' Removes arrival/departure rows dated from now on whose date lies inside no period of
            ' their tariff; the subquery yields NULL when no period matches, which ifnull turns
            ' into 0.
            SQL = "delete from tbltariffarrdep where flddate >= now() and ifnull((select fldperiodid from tbltariffperiod where fldtariffid = tbltariffarrdep.fldtariffid and tbltariffarrdep.flddate >= fldfrom and tbltariffarrdep.flddate <= fldtill),0) = 0 order by fldtariffid;"

            dbconn.Execute(SQL)

            ' Drops discounts whose end date has already passed.
            SQL = "delete from tbltariffdiscount where fldtill < now();"
            dbconn.Execute(SQL)


        Catch ex As Exception

            ' Database errors are reported here instead of being rethrown, so closing the form
            ' carries on.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Placed after the Try block, so it runs both after success and after a caught error.
        mysql.Close(dbconn)
        Me.Cursor = Cursors.Default
        Mainform.lblstatus.text = ""
    End Sub

    Private Sub frmTariff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In VIRTUAL mode the preview button is hidden.
        If VIRTUAL Then btpreview.Visible = False


        Dim dbconn As ADODB.Connection

        dbconn = mysql.open("", "", "", "", True)
        Try

            ' Month names use indexes 1 to 12, matching calendar month numbers; index 0 is not set
            ' here.
            Months(1) = IIf(_ML, _TL(316), "Januari")
            Months(2) = IIf(_ML, _TL(317), "Februari")
            Months(3) = IIf(_ML, _TL(318), "Maart")
            Months(4) = IIf(_ML, _TL(319), "April")
            Months(5) = IIf(_ML, _TL(320), "Mei")
            Months(6) = IIf(_ML, _TL(321), "Juni")
            Months(7) = IIf(_ML, _TL(322), "Juli")
            Months(8) = IIf(_ML, _TL(323), "Augustus")
            Months(9) = IIf(_ML, _TL(324), "September")
            Months(10) = IIf(_ML, _TL(325), "Oktober")
            Months(11) = IIf(_ML, _TL(326), "November")
            Months(12) = IIf(_ML, _TL(327), "December")

            ' Hides the internet price column and the discount tab at start-up.
            vsprices.Cols.Item("internet").Visible = False

            discount.TabVisible = False


            ' The tree is built before LoadAllObjects, and both share the one connection that
            ' Finally closes.
            LoadTree(dbconn)


            LoadAllObjects(dbconn)
            Me.tabInternetNL.Text = IIf(_ML, _TL(2949), "Nederlands")
            Me.tabInternetFR.Text = IIf(_ML, _TL(2950), "Frans")
            Me.TabInternetEN.Text = IIf(_ML, _TL(2951), "Engels")
            Me.tabInternetDE.Text = IIf(_ML, _TL(2952), "Duits")
            Me.tabInternetDK.Text = IIf(_ML, _TL(2952), "Deens")

            ' Header cells in rows 0 to 2 of column 0 all read "Object", and merging is enabled on
            ' those rows and that column, so they can join into one cell.
            vsblocked.Item(0, 0) = "Object"
            vsblocked.Item(1, 0) = "Object"
            vsblocked.Item(2, 0) = "Object"
            vsblocked.Rows.Item(0).AllowMerging = True

            vsblocked.Rows.Item(1).AllowMerging = True
            vsblocked.Rows.Item(2).AllowMerging = True
            vsblocked.Cols.Item(0).AllowMerging = True
            vsblocked.AutoResize = True
            ' Named styles that other code can apply to mark cells red for blocked and light green
            ' for free.
            Dim cs2 As CellStyle = vsblocked.Styles.Add("blocked")
            vsblocked.Styles.Item("blocked").BackColor = Color.Red

            Dim cs3 As CellStyle = vsblocked.Styles.Add("free")
            vsblocked.Styles.Item("free").BackColor = Color.LightGreen


        Catch ex As Exception

            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try

    End Sub

End Class
