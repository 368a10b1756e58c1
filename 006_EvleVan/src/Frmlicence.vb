' Lets a user view and edit the licence settings stored for each database. The presys table holds
' one row per database (fldid, flddatabase, flduuid), and the licences table holds one row per
' fldid and numbered flditem. On load, lstDB is filled from presys; picking an entry runs
' GetLicence, which maps each flditem row onto its control. Save, NewLicence and DeleteLicence
' then write the selected or new fldid back, running statements on the local connection and
' passing statement text to clWeb.ExecuteExternal. The selected lstDB item is the shared state
' that decides which fldid is read or written, and each database method opens its own connection
' through the shared clMySQL field and closes it at the end of its normal path. btSQL forwards a
' chosen .sql file to ExecuteExternal in batches of 50 lines.
Imports JalveRix
Imports ADODB
Imports System.IO
''' <summary>
''' Each flditem number has one control on this form. Item 1 is numconnecties and item 12 is
''' MaxReservations. Items 2 to 11 and 13 to 40 are the check controls item2 to item40 with the same
''' number, and item 41 is maxversion. TextBox1 shows the presys flduuid of the selected entry.
''' </summary>
Public Class frmLicence
    ''' <summary>
    ''' One clMySQL instance is shared by every method here, both for opening and closing
    ''' connections on "presys_connections" and for reporting caught exceptions through
    ''' Errorhandler.
    ''' </summary>
    Private mysql As New clMySQL
    ''' <summary>
    ''' Used only by the resize handler, for MergeToolbar.
    ''' </summary>
    Private cm As New clCommon
    ''' <summary>
    ''' Runs on each client size change, including maximise and restore, and hands the current
    ''' WindowState and this form's ToolStrip1 to MergeToolbar. FormClosing later reverts any merge
    ''' of ToolStrip1 into the main form's toolstrip.
    ''' </summary>
    Private Sub frmLicence_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmLicence_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ToolStripManager.RevertMerge takes ToolStrip1's items back out of the main form's
        ' toolstrip, so they do not stay there after this form closes.
        ToolStripManager.RevertMerge(JalveRix.clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' The editor is reset before the list is filled, so no licence values show until a database is
    ''' picked. Nothing is selected after loading, so GetLicence does not run until the user clicks
    ''' an entry.
    ''' </summary>
    Private Sub frmLicence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clear()
        LoadLicences()
    End Sub

    ''' <summary>
    ''' Rebuilds lstDB from presys in fldid order. Each item carries fldid as its ID and flddatabase
    ''' as its text, and GetLicence, Save and DeleteLicence later read that ID back from the
    ''' selected item.
    ''' </summary>
    Private Sub LoadLicences()
        Try
            ' The list is emptied first, so calling this again does not duplicate entries.
            lstDB.Items.Clear()
            Dim cn As Connection = mysql.open("", "presys_connections", "", "", True)

            Dim rs As New Recordset
            ' A forward-only, read-only cursor is enough because each row is read once, in order,
            ' and never changed.
            rs.Open(" SELECT fldid,flddatabase from presys order by fldid;", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do Until rs.EOF
                lstDB.Items.Add(New clsLibrary.lstItem(CStr(rs.Fields("fldid").Value), CStr(rs.Fields("flddatabase").Value), "", 0))
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' Any failure, including a failed open, is reported through Errorhandler, and lstDB
            ' keeps whatever rows were added before the error.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    ''' <summary>
    ''' Puts every licence control back to unchecked or 0 and empties the uuid box. GetLicence
    ''' depends on this: it only sets controls for flditem rows that exist, so an item without a row
    ''' shows as unchecked or 0 instead of keeping the previous licence's value.
    ''' </summary>
    Private Sub Clear()
        ' numconnecties is flditem 1 and MaxReservations (set on the same pattern further down) is
        ' flditem 12. These two take numbers, while the item controls are plain on/off flags.
        numconnecties.Value = 0
        TextBox1.Clear()
        item2.Checked = False
        item3.Checked = False
        item4.Checked = False
        item5.Checked = False
        item6.Checked = False
        item7.Checked = False
        item8.Checked = False
        item9.Checked = False
        item10.Checked = False
        item11.Checked = False
        MaxReservations.Value = 0
        item13.Checked = False
        item14.Checked = False
        item15.Checked = False
        item16.Checked = False
        item17.Checked = False
        item18.Checked = False
        item19.Checked = False
        item20.Checked = False
        item21.Checked = False
        item22.Checked = False
        item23.Checked = False
        item24.Checked = False
        item25.Checked = False
        item26.Checked = False
        item27.Checked = False
        item28.Checked = False
        item29.Checked = False
        item30.Checked = False
        item31.Checked = False
        item32.Checked = False
        item33.Checked = False
        item34.Checked = False
        item35.Checked = False
        item36.Checked = False
        item37.Checked = False
        item38.Checked = False
        item39.Checked = False
        item40.Checked = False
    End Sub

    ''' <summary>
    ''' Fills the editor for one presys entry in two steps: the uuid from presys, then every
    ''' licences row for the same fldid mapped by flditem. It is called from the list's selection
    ''' handler with the item that was just selected.
    ''' </summary>
    Private Sub GetLicence(ByVal lLicence As clsLibrary.lstItem)
        Try
            ' Reset first, so nothing from the previously shown licence survives when this fldid
            ' lacks rows for some items.
            Clear()
            Dim lID As Long = lLicence.GetID
            Dim cn As Connection = mysql.open("", "presys_connections", "", "", True)

            Dim rs As New Recordset
            ' lID is a Long taken from the list item, so it goes into the SQL text as a bare
            ' number.
            rs.Open(" SELECT flduuid from presys where fldid = " & lID & ";", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                ' When no presys row matches, TextBox1 keeps the empty text that Clear left.
                TextBox1.Text = rs.Fields("flduuid").Value
            End If
            rs.Close()

            rs = New Recordset
            ' Rows come back in ascending flditem order. Each flditem sets only its own control,
            ' so the order changes nothing unless an item appears twice, in which case the later
            ' row wins.
            rs.Open(" select flditem,fldvalue from licences where fldid = " & lID & " ORDER BY flditem;", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do Until rs.EOF
                ' The Select Case works on flditem, so a row whose flditem is outside 1 to 41
                ' matches no Case and is skipped.
                Select Case rs.Fields("flditem").Value
                    Case 1 'Nbr of connections
                        ' The stored value is assigned straight to the control, with no check that
                        ' it is numeric.
                        numconnecties.Value = rs.Fields("fldvalue").Value
                    Case 2  'Pop3 email  
                        ' Items 2 to 16 compare the value as text against "0". Any stored value
                        ' other than "0", for example "1", checks the box, and "0" leaves it
                        ' unchecked from Clear.
                        If rs.Fields("fldvalue").Value <> "0" Then item2.Checked = True
                    Case 3  'Eid
                        If rs.Fields("fldvalue").Value <> "0" Then item3.Checked = True
                    Case 4 'Internet module
                        If rs.Fields("fldvalue").Value <> "0" Then item4.Checked = True
                    Case 5 'Import Coda
                        If rs.Fields("fldvalue").Value <> "0" Then item5.Checked = True
                    Case 6 'import Fortis
                        If rs.Fields("fldvalue").Value <> "0" Then item6.Checked = True
                    Case 7 'export expert
                        If rs.Fields("fldvalue").Value <> "0" Then item7.Checked = True
                    Case 8 ' export brilliant
                        If rs.Fields("fldvalue").Value <> "0" Then item8.Checked = True
                    Case 9
                        If rs.Fields("fldvalue").Value <> "0" Then item9.Checked = True
                    Case 10
                        If rs.Fields("fldvalue").Value <> "0" Then item10.Checked = True
                    Case 11
                        If rs.Fields("fldvalue").Value <> "0" Then item11.Checked = True
                    Case 12
                        ' Same as item 1: the stored number is shown in MaxReservations as is.
                        MaxReservations.Value = rs.Fields("fldvalue").Value
                    Case 13
                        If rs.Fields("fldvalue").Value <> "0" Then item13.Checked = True
                    Case 14
                        If rs.Fields("fldvalue").Value <> "0" Then item14.Checked = True
                    Case 15
                        If rs.Fields("fldvalue").Value <> "0" Then item15.Checked = True
                    Case 16
                        If rs.Fields("fldvalue").Value <> "0" Then item16.Checked = True
                    Case 17
                        ' From item 17 on, the comparison is against the number 0, so VB converts
                        ' the stored value to a number first. A stored 1 checks the box and 0
                        ' leaves it unchecked.
                        If rs.Fields("fldvalue").Value <> 0 Then item17.Checked = True
                    Case 18
                        If rs.Fields("fldvalue").Value <> 0 Then item18.Checked = True
                    Case 19
                        If rs.Fields("fldvalue").Value <> 0 Then item19.Checked = True
                    Case 20
                        If rs.Fields("fldvalue").Value <> 0 Then item20.Checked = True
                    Case 21
                        If rs.Fields("fldvalue").Value <> 0 Then item21.Checked = True
                    Case 22
                        If rs.Fields("fldvalue").Value <> 0 Then item22.Checked = True
                    Case 23
                        If rs.Fields("fldvalue").Value <> 0 Then item23.Checked = True
                    Case 24
                        If rs.Fields("fldvalue").Value <> 0 Then item24.Checked = True
                    Case 25
                        If rs.Fields("fldvalue").Value <> 0 Then item25.Checked = True
                    Case 26
                        If rs.Fields("fldvalue").Value <> 0 Then item26.Checked = True
                    Case 27
                        If rs.Fields("fldvalue").Value <> 0 Then item27.Checked = True
                    Case 28
                        If rs.Fields("fldvalue").Value <> 0 Then item28.Checked = True
                    Case 29
                        If rs.Fields("fldvalue").Value <> 0 Then item29.Checked = True
                    Case 30
                        If rs.Fields("fldvalue").Value <> 0 Then item30.Checked = True
                    Case 31
                        If rs.Fields("fldvalue").Value <> 0 Then item31.Checked = True
                    Case 32
                        If rs.Fields("fldvalue").Value <> 0 Then item32.Checked = True
                    Case 33
                        If rs.Fields("fldvalue").Value <> 0 Then item33.Checked = True
                    Case 34
                        If rs.Fields("fldvalue").Value <> 0 Then item34.Checked = True
                    Case 35
                        If rs.Fields("fldvalue").Value <> 0 Then item35.Checked = True
                    Case 36
                        If rs.Fields("fldvalue").Value <> 0 Then item36.Checked = True
                    Case 37
                        If rs.Fields("fldvalue").Value <> 0 Then item37.Checked = True
                    Case 38
                        If rs.Fields("fldvalue").Value <> 0 Then item38.Checked = True
                    Case 39
                        If rs.Fields("fldvalue").Value <> 0 Then item39.Checked = True
                    Case 40
                        If rs.Fields("fldvalue").Value <> 0 Then item40.Checked = True
                    Case 41
                        ' CDec converts the stored value to a Decimal for maxversion. For example,
                        ' the 5000 that NewLicence seeds for item 41 shows as 5000.
                        maxversion.Value = CDec(rs.Fields("fldvalue").Value)

                End Select
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' A failure in either query lands here with the controls partly filled, showing
            ' whatever rows were read before the error.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change reloads the editor from the database, so edits to the previously
    ''' shown licence that were not saved are dropped.
    ''' </summary>
    Private Sub lstDB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDB.SelectedIndexChanged
        GetLicence(DirectCast(lstDB.SelectedItem, clsLibrary.lstItem))
    End Sub

    ''' <summary>
    ''' Writes all 41 items for the selected fldid and does nothing when no entry is selected. Each
    ''' statement is run on the local connection as soon as it is built and appended to mString.
    ''' After the last one, mString holds exactly the text that ran locally, and it is then handed
    ''' to ExecuteExternal in one call.
    ''' </summary>
    Private Sub Save()
        If lstDB.SelectedIndex > -1 Then
            Dim cn As Connection = mysql.open("", "presys_connections", "", "", True)

            Dim mString As String = ""
            ' The fldid comes from the selected item, the same one GetLicence filled the controls
            ' from, so saving writes back what is on screen.
            Dim lID As Long = DirectCast(lstDB.SelectedItem, clsLibrary.lstItem).GetID

            Dim Query As String = ""
            ' MySQL REPLACE INTO deletes any row that collides on a unique key and inserts the new
            ' one, so each item is written whether or not a row already existed. Item 1 takes the
            ' numconnecties value as a number.
            Query = " replace into licences (fldid,flditem,fldvalue)values(" & lID & ",1," & numconnecties.Value & ");"
            cn.Execute(Query)
            ' mString collects every statement in the order it ran, with each one ending in its
            ' own semicolon.
            mString &= Query

            ' Every check item follows this pattern: unchecked is written as 0 and checked as 1.
            ' GetLicence treats any non-zero value as checked, so a saved 1 loads back as checked.
            If item2.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",2,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",2,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item3.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",3,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",3,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item4.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",4,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",4,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item5.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",5,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",5,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item6.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",6,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",6,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item7.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",7,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",7,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item8.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",8,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",8,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item9.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",9,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",9,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item10.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",10,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",10,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item11.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",11,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",11,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            ' Item 12 stores the MaxReservations value as a number, the same way item 1 stores
            ' numconnecties.
            Query = " replace into licences (fldid,flditem,fldvalue)values(" & lID & ",12," & MaxReservations.Value & ");"
            cn.Execute(Query)
            mString &= Query

            If item13.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",13,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",13,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item14.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",14,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",14,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item15.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",15,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",15,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item16.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",16,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",16,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item17.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",17,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",17,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item18.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",18,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",18,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item19.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",19,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",19,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item20.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",20,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",20,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item21.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",21,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",21,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item22.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",22,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",22,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item23.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",23,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",23,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item24.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",24,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",24,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item25.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",25,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",25,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item26.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",26,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",26,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item27.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",27,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",27,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item28.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",28,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",28,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item29.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",29,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",29,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item30.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",30,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",30,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item31.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",31,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",31,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item32.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",32,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",32,1);"
            End If
            cn.Execute(Query)

            mString &= Query

            If item33.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",33,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",33,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item34.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",34,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",34,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item35.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",35,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",35,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item36.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",36,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",36,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item37.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",37,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",37,1);"
            End If
            cn.Execute(Query)
            mString &= Query

            If item38.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",38,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",38,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item39.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",39,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",39,1);"
            End If
            cn.Execute(Query)
            mString &= Query
            If item40.Checked = False Then
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",40,0);"
            Else
                Query = "replace into  licences (fldid,flditem,fldvalue)values(" & lID & ",40,1);"
            End If
            cn.Execute(Query)

            mString &= Query

            ' Int truncates maxversion's Decimal downwards before it goes into the SQL, so 5000.9
            ' is stored as 5000. Item 41 is the last statement added to the batch.
            Query = "replace into licences(fldid,flditem,fldvalue)values(" & lID & ",41," & Int(maxversion.Value) & ");"
            cn.Execute(Query)
            mString &= Query

            ' The local connection is closed before the batch is forwarded, so by then the local
            ' writes have already happened.
            mysql.Close(cn)

            Dim cName As New clWeb
            ' The full text of all 41 statements goes to clWeb.ExecuteExternal with the second
            ' argument False.
            cName.ExecuteExternal(mString, False)
        End If
    End Sub
    ''' <summary>
    ''' Saves the selected licence and leaves the form open for more edits.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Save()
    End Sub

    ''' <summary>
    ''' Creates a presys entry for a database name typed by the user, provided no entry with that
    ''' flddatabase exists yet. The local connection receives only the presys insert. The batch for
    ''' ExecuteExternal repeats that row with its final id and uuid and adds default licence rows.
    ''' Only when ExecuteExternal returns True does the new name appear in lstDB.
    ''' </summary>
    Private Sub NewLicence()
        Try
            ' InputBox returns an empty string on Cancel, so Cancel still leads to the
            ' confirmation question, this time with an empty name.
            Dim dbname As String = InputBox("Databasenaam : ", "Maak nieuwe presys licentie")
            ' DefaultButton2 makes No the default answer. The title is _TL(17) when _ML is set,
            ' and "Waarschuwing" otherwise.
            If MsgBox("Wilt U " & dbname & " als nieuwe licentie aanmaken?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, IIf(_ML, _TL(17), "Waarschuwing")) = vbYes Then
                ' Backslashes are doubled before single quotes are doubled. For example, a\b'c
                ' becomes a\\b''c, so the name fits inside a single-quoted MySQL string literal.
                Dim sqlName As String = dbname.Replace("\", "\\").Replace("'", "''")
                Dim cn As Connection = mysql.open("", "presys_connections", "", "", True)
                Dim sQuery As String = " select * from presys where flddatabase = '" & sqlName & "';"
                Dim rs As New Recordset
                rs = New Recordset
                rs.Open(sQuery, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' rs.EOF is stored in the String x as "True" or "False", and If x converts it back
                ' to Boolean. True means no presys row has this name.
                Dim x As String = rs.EOF
                rs.Close()
                If x Then
                    ' Passing fldid 0 and uuid() lets the database supply both values, and the
                    ' next lines read them back.
                    cn.Execute(" insert into presys (fldid,flddatabase,flduuid)values(0,'" & sqlName & "',uuid());")
                    ' GetInsertID is called on the same connection that ran the insert, so the id
                    ' it returns belongs to the row just added.
                    Dim lID As Long = mysql.GetInsertID(cn)
                    Dim duuid As String = ""
                    rs = New Recordset
                    ' The generated uuid is read back so that the text sent through
                    ' ExecuteExternal carries the same value as the local row.
                    rs.Open(" SELECT flduuid from presys where fldid = " & lID & ";", cn)
                    If rs.EOF = False Then
                        duuid = rs.Fields("flduuid").Value
                    End If
                    rs.Close()
                    ' The batch recreates the presys row with the explicit id and uuid, then seeds
                    ' items 1 to 18 with 0 and item 41 with 5000. Items 19 to 40 get no row, which
                    ' GetLicence shows as unchecked because of Clear.
                    Dim mQuery As String = "insert into presys (fldid,flddatabase,flduuid)values(" & lID & ",'" & sqlName & "','" & duuid & "');"

                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",1,0);"

                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",2,0);"

                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",3,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",4,0);"

                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",5,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",6,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",7,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",8,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",9,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",10,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",11,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",12,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",13,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",14,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",15,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",16,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",16,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",17,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",18,0);"
                    mQuery = mQuery & "replace into licences (fldid,flditem,fldvalue)values(" & lID & ",41,5000);"
                    Dim mWeb As New clWeb
                    ' The editor is cleared and the entry added only when ExecuteExternal returns
                    ' True. The local presys row exists either way, so it still shows up the next
                    ' time LoadLicences runs.
                    If mWeb.ExecuteExternal(mQuery) Then
                        Clear()
                        ' The list shows the name as typed, not the escaped sqlName, with lID as
                        ' the item's ID.
                        lstDB.Items.Add(New clsLibrary.lstItem(CStr(lID), dbname))
                    End If
                Else
                    ' When the name already exists, nothing is written anywhere and only this
                    ' warning is shown.
                    MsgBox("Deze licentie bestaat al.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(_ML, _TL(17), "Waarschuwing"))
                End If

                ' The connection is closed after both the create and the already-exists branches.
                ' When the user answers No, it is never opened.
                mysql.Close(cn)
            End If
        Catch ex As Exception
            ' This handler calls Errorhandler with only the message and the detail text.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        NewLicence()
    End Sub

    ''' <summary>
    ''' Closes without saving, so any edits not yet saved are lost.
    ''' </summary>
    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves, then closes. With no entry selected, Save does nothing and the form simply closes.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btok.Click
        Save()
        Me.Close()
    End Sub

    Private Sub mnbtdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtdelete.Click
        DeleteLicence()
    End Sub
    ''' <summary>
    ''' Removes the selected entry from presys and licences by fldid, sends the same two deletes
    ''' through ExecuteExternal, and then drops the item from lstDB. Nothing happens when no entry
    ''' is selected or when the user answers No.
    ''' </summary>
    Private Sub DeleteLicence()
        Try
            If lstDB.SelectedIndex > -1 Then
                Dim lLicence As clsLibrary.lstItem = DirectCast(lstDB.SelectedItem, clsLibrary.lstItem)
                ' The question names the entry's description, and No is the default button, so
                ' pressing Enter does not delete.
                If MsgBox("Weet U zeker dat U de licentie voor '" & lLicence.GetDescription & "' wilt verwijderen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                    Dim cn As Connection = mysql.open("", "presys_connections", "", "", True)
                    ' The presys row is deleted first and then every licences row with the same
                    ' fldid, both on the local connection.
                    cn.Execute("delete from presys where fldid = " & lLicence.GetID & ";")
                    cn.Execute("delete from licences where fldid = " & lLicence.GetID & ";")
                    mysql.Close(cn)
                    ' The same two delete statements are rebuilt as text for ExecuteExternal, in
                    ' the same order.
                    Dim mString As String = "delete from presys where fldid = " & lLicence.GetID & ";"
                    mString &= "delete from licences where fldid = " & lLicence.GetID & ";"

                    Dim cName As New clWeb
                    cName.ExecuteExternal(mString, False)
                    ' The entry leaves the list only after the local deletes and the
                    ' ExecuteExternal call have returned without an exception.
                    lstDB.Items.RemoveAt(lstDB.SelectedIndex)
                End If
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Reads a chosen .sql file line by line and forwards it to ExecuteExternal in batches of 50
    ''' lines, with a short pause and a progress-bar step after each batch.
    ''' </summary>
    Private Sub btSQL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSQL.Click

        Try
            Dim sendfile As New clWeb
            Dim mDialog As New OpenFileDialog
            ' The filter shows only files ending in .sql.
            mDialog.Filter = "*.sql|*.sql"
            If mDialog.ShowDialog() = DialogResult.OK Then
                PBFileTransmit.Visible = True
                ' DoEvents lets the now-visible progress bar paint before reading starts.
                Application.DoEvents()
                Dim FileToSend As String = mDialog.FileName

                Try


                    Dim linecounter As Long = 0
                    Dim linetoexec As String = ""
                    Dim s As New StreamReader(FileToSend)
                    Do While Not s.EndOfStream
                        linecounter += 1      ' To avoid problems with PayLoad of module  and get the exact number of executes
                        Dim mline As String = s.ReadLine
                        ' Lines are joined with nothing between them, so a batch is the plain
                        ' concatenation of up to 50 lines as they appear in the file.
                        linetoexec &= mline
                        If linecounter = 50 Then
                            If sendfile.ExecuteExternal(linetoexec, False) Then
                                ' The buffer and the counter are reset only after a send that
                                ' returns True.
                                linetoexec = ""
                                linecounter = 0
                            Else
                                MsgBox("Error sending file!", MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
                            End If

                            ' The bar moves one step per batch and wraps back to 0 once it reaches
                            ' 100, so it shows that work is going on rather than how much of the
                            ' file is done.
                            If PBFileTransmit.Value >= 100 Then
                                PBFileTransmit.Value = 0
                            End If
                            PBFileTransmit.Value += 1
                            Application.DoEvents()
                            ' A 250 ms pause separates consecutive batches.
                            Threading.Thread.Sleep(250)

                        End If

                    Loop
                    ' Sends the lines left over after the last full batch. A file whose line count
                    ' is a multiple of 50, or an empty file, has nothing left to send here.
                    If linetoexec.Length > 0 Then
                        If sendfile.ExecuteExternal(linetoexec, False) Then
                            linetoexec = ""
                        End If
                    End If
                    s.Close()

                    ' This message appears once the whole file has been read and the last batch
                    ' handled.
                    MsgBox("Bestand verzonden!", MsgBoxStyle.Exclamation, IIf(_ML, _TL(17), "Waarschuwing"))
                Catch ex As Exception
                    ' Reading or sending failures inside the file loop are reported through
                    ' Errorhandler.
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empty handler: checking item15 only changes the control until Save writes it as flditem 15.
    ''' </summary>
    Private Sub item15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item15.CheckedChanged

    End Sub

    ''' <summary>
    ''' Empty handler: item9's state is read only by Save, as flditem 9.
    ''' </summary>
    Private Sub item9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles item9.CheckedChanged

    End Sub
End Class
