' Shows the country table in a grid, lets the user edit it and writes every row back in one
' statement. On load, translate sets captions, the language column gets a drop-down of the four
' names in Languages, and Loadcountrys fills the grid. Save and OK call SaveCountrys, then reload
' settings. Stored default-language numbers and the names shown in the grid are converted through
' the same Languages array, so its order must match those numbers. Each action opens its own
' connection and closes it again.
Imports JalveRix
Imports ZenneRo
Imports ADODB
Public Class frmCountry
    ''' <summary>
    ''' Index 0 to 3 is the number stored in flddefaultlanguage. The names come from clGlobal._TL
    ''' when clGlobal._ML is True and are fixed text otherwise, so the same array serves both
    ''' loading and saving.
    ''' </summary>
    Dim Languages() As String = {IIf(clGlobal._ML = True, clGlobal._TL(3062), "Nederlands"), _
                                 IIf(clGlobal._ML = True, clGlobal._TL(3063), "Frans"), _
                                 IIf(clGlobal._ML = True, clGlobal._TL(3064), "Engels"), _
                                 IIf(clGlobal._ML = True, clGlobal._TL(3065), "Duits")}

    Dim mysql As New clMySQL
    Dim CM As New clCommon
    ''' <summary>
    ''' Does nothing unless clGlobal._ML is True, so the designer captions stay otherwise. Columns
    ''' are found by key, so this only works if the grid columns keep those keys.
    ''' </summary>
    Private Sub translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2492)
                Me.btSave.ToolTipText = clGlobal._TL(2493)
                Me.btPrint.ToolTipText = clGlobal._TL(2494)
                Me.btPreview.ToolTipText = clGlobal._TL(2495)
                Me.btExport.ToolTipText = clGlobal._TL(2496)
                Me.vs.Cols("fldiso").Caption = clGlobal._TL(2497)
                Me.vs.Cols("fldnis").Caption = clGlobal._TL(2498)
                Me.vs.Cols("fldshortname").Caption = clGlobal._TL(2499)
                Me.vs.Cols("flddescription").Caption = clGlobal._TL(2500)
                Me.vs.Cols("fldused").Caption = clGlobal._TL(2501)
                Me.vs.Cols("flddefaultlanguage").Caption = clGlobal._TL(2502)
                Me.vs.Cols("iso").Caption = clGlobal._TL(2503)
                Me.btok.Text = clGlobal._TL(2504)
                Me.btcancel.Text = clGlobal._TL(2505)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub Loadcountrys(ByVal dbconn As Connection)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim i As Integer
            Dim rs As New Recordset
            ' Row -1 of fldcountry is left out, so it is never shown in the grid.
            rs.Open("SELECT * from tblcountry where fldcountry <> -1 ORDER BY fldsort,fldiso;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Redraw is switched off while the rows are filled and switched on again in both the
            ' normal path and the Catch path, so the grid is not left frozen after an error.
            vs.Redraw = False
            vs.Rows.Count = vs.Rows.Fixed + rs.RecordCount
            i = vs.Rows.Fixed
            While rs.EOF = False
                vs.Item(i, 0) = rs.Fields("fldiso").Value
                ' Column 1 holds the fldcountry key that SaveCountrys writes back, so rows keep
                ' their identity across a save.
                vs.Item(i, 1) = rs.Fields("fldcountry").Value
                vs.Item(i, 2) = rs.Fields("fldnis").Value
                vs.Item(i, 3) = rs.Fields("fldshortname").Value
                vs.Item(i, 4) = rs.Fields("flddescription").Value
                vs.Item(i, 5) = rs.Fields("fldused").Value
                ' The stored number picks the display name, for example 2 shows Languages(2).
                vs.Item(i, 6) = Languages(CInt(rs.Fields("flddefaultlanguage").Value))

                i = i + 1
                rs.MoveNext()
            End While
            rs.Close()
            vs.AutoSizeCols()
            vs.Redraw = True
        Catch ex As Exception
            vs.Redraw = True
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub SaveCountrys(ByVal dbconn As Connection)
        Dim j As Integer

        Try
            Dim sqlAdd As String = ""

            ' Builds one value tuple per grid row and joins the tuples with commas into a single
            ' REPLACE INTO statement.
            For i = vs.Rows.Fixed To vs.Rows.Count - 1
                If sqlAdd.Length > 0 Then
                    sqlAdd += ","
                End If
                sqlAdd += "(" & CLng(vs.Item(i, 1))
                ' Backslashes are doubled before quotes are escaped, so the backslash added in
                ' front of a quote is not doubled again.
                sqlAdd += ",'" + CStr(vs.Item(i, 3)).Replace("\", "\\").Replace("'", "\'") + "'"
                sqlAdd += ",'" & Convert.ToString(vs.Item(i, 0)).Replace("\", "\\").Replace("'", "\'") & "'"
                sqlAdd += ",'" + CStr(vs.Item(i, 4)).Replace("\", "\\").Replace("'", "\'") + "'"
                If vs.Item(i, 5) Then
                    sqlAdd += ",1"
                Else
                    sqlAdd += ",0"
                End If
                sqlAdd += ",'" + CStr(vs.Item(i, 2)).Replace("\", "\\").Replace("'", "\'") + "'"
                ' The grid row index becomes fldsort, so the saved order is the grid's current
                ' order. With one fixed row, the first country gets 1.
                sqlAdd += "," + CStr(i)
                ' Turns the shown name back into its number by searching Languages. If no name
                ' matches, the loop finishes with j equal to Languages.Length, which is 4.
                For j = 0 To Languages.Length - 1
                    If Languages(j) = vs.Item(i, 6) Then
                        Exit For
                    End If
                Next
                sqlAdd += "," + CStr(j)
                sqlAdd += ")"
            Next
            sqlAdd = " replace into tblcountry (fldcountry,fldshortname,fldiso,flddescription,fldused,fldnis,fldsort,flddefaultlanguage)values" + sqlAdd

            dbconn.Execute(sqlAdd)
            'reload tables in memory
            Dim s As New clSetup
            ' Settings are reloaded after the write so that tables held in memory reflect the
            ' saved countries.
            s.LoadSettings(dbconn, True, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmCountry_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' The toolbar is merged again whenever the window state may have changed.
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmCountry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's toolbar out of the main form's toolbar before the form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmCountry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If clGlobal.VIRTUAL = True Then
                btPreview.Visible = False
            End If
            translate()
            vs.Styles.Alternate.BackColor = Color.LightYellow
            ' Set after translate so the drop-down entries match the names that Loadcountrys puts
            ' in the cells.
            vs.Cols(6).ComboList() = Languages(0) + "|" + Languages(1) + "|" + Languages(2) + "|" + Languages(3)
            Dim dbconn As Connection = mysql.open("", "", "", "", True)

            Loadcountrys(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)

            SaveCountrys(dbconn)

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Outside the Try, so the form closes even when the save raised an error.
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as OK, but the form stays open.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)

            SaveCountrys(dbconn)

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim printpreview As New clPrintPreview
        ' Print and Preview differ only in the fourth argument, which is True for Preview.
        printpreview.PrintFlex(Me.vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim printpreview As New clPrintPreview
        printpreview.PrintFlex(Me.vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        CM.ExportExcel(vs, Me.Text)
    End Sub

End Class
