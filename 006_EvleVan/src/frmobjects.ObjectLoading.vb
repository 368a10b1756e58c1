' Loadobjects, which Loading and the year combo call, fills the grid with
' the objects as Save writes them; the section is the one stored for the chosen year.
Partial Public Class frmobjects

    Private Sub Loadobjects(ByVal dbconn As ADODB.Connection)
        ' A numeric txtYear overrides the year in cbYear.
        Dim year As Integer = CInt(Val(cbYear.Text))
        If txtYear.Text.Length > 0 And IsNumeric(txtYear.Text) Then year = CInt(txtYear.Text)
        vs.Redraw = False
        ' Only row 0 stays, so data rows start at 1, which is where the loops below begin.
        vs.Rows.Count = 1
        ' The section name comes from the object's tblobjectsections row for the chosen year if
        ' there is one, otherwise from o.fldsection, and it is empty if neither matches.
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "select o.*,ifnull(l.fldlayoutname,'') as fldlayoutname,ifnull((select s.fldsectionname from tblsections s where s.fldsectionid = ifnull((select fldsectionid from tblobjectsections where fldyear = ? and fldobjectid = o.fldobjectid),o.fldsection)),'') as fldsectionname," &
                "ifnull((select fldgroup from tblinvoicegroup where fldid = o.fldgroupid),'') as fldgroup from tblobjects o left join tbllayouts l on l.fldlayoutid = o.fldlayoutid where o.flddeleted = 0 order by o.fldsort,o.fldobjectid;", year)
        Do Until rs.EOF
            vs.Rows.Count += 1
            Dim i As Integer = vs.Rows.Count - 1
            ' Grid columns 1 to 31 are filled from recordset fields with the same name. The txt
            ' columns are left empty here.
            For c As Integer = 1 To 31
                Select Case vs.Cols(c).Name
                    Case "txt1", "txt2", "txt3", "txt4", "txt5"
                    Case "cb" : vs(i, c) = SETCampingBarometer(rs.Fields("fldcbcode").Value)
                    Case "fldinternetchanged", "fldnis", "fldexcludecount" : vs(i, c) = CBool(rs.Fields(vs.Cols(c).Name).Value)
                    Case Else : vs(i, c) = rs.Fields(vs.Cols(c).Name).Value
                End Select
            Next
            rs.MoveNext()
        Loop
        rs.Close()
        ' A second pass fills the extra texts and linked settings for each loaded object.
        For i As Integer = 1 To vs.Rows.Count - 1
            rs = JalveRix.RunSql(dbconn, "select flditem,fldtext from tblobjectextrainfo where fldobjectid = ? and flditem between 1 and 5;", vs(i, "fldobjectid"))
            Do Until rs.EOF
                vs(i, "txt" & rs.Fields("flditem").Value) = rs.Fields("fldtext").Value
                rs.MoveNext()
            Loop
            rs.Close()
            rs = JalveRix.RunSql(dbconn, "select fldlinkedid from tblobjectlinked where fldobjectid = ?;", vs(i, "fldobjectid"))
            Do Until rs.EOF
                ' Only linked ids that have a matching "Setting" column are ticked; the others are
                ' ignored.
                If vs.Cols.IndexOf(CStr("Setting" & rs.Fields("fldlinkedid").Value)) > 0 Then vs(i, "Setting" & rs.Fields("fldlinkedid").Value) = True
                rs.MoveNext()
            Loop
            rs.Close()
        Next
        vs.Redraw = True
        ' Filling the grid must not count as a user change, so the flag is reset.
        blnChanged = False
    End Sub
End Class
