' Maintains the list of sections held in tblsections through an editable grid whose columns are a
' narrow marker column, the section name and a hidden section ID. Loading fills the grid in stored
' sort order; adding, editing, dragging and deleting rows only change the grid and set the
' blnchanged flag. Saving then writes the grid back in one pass, using each row's position as its
' sort value and removing hidden rows. The form's toolbar is merged into the main form's toolbar
' on resize and unmerged on closing.
Imports JalveRix.clGlobal
Imports JalveRix.clGlobal.Colourscheme
Imports System.Windows.Forms.VisualStyles
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports JalveRix
Imports ValdeNia


Public Class frmsections
    Private mysql As New clMySQL
    ''' <summary>
    ''' Dirty flag: set by every grid change and cleared only when savesection finishes without an
    ''' exception, which also decides whether OK closes the form.
    ''' </summary>
    Private blnchanged As Boolean = False
    Private CM As New clCommon
    ''' <summary>
    ''' Pairs a section ID with its description; ToString returns the description, so a list control
    ''' shows the name. The filename and version arguments are accepted but not stored, and a
    ''' non-numeric lID makes the constructor throw.
    ''' </summary>
    Public Class clSection
        Private Description As String
        Private ID As Long

        Sub New(ByVal lID As String, ByVal lDescription As String, ByVal lFilename As String, ByVal lVersion As Long)
            Description = lDescription
            ID = CType(lID, Long)
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
        Public Function GetDescription() As Object
            Return Description
        End Function
    End Class
    ''' <summary>
    ''' Only when multilanguage mode is on, the captions and tooltips are replaced by translated
    ''' texts looked up by number; otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(2865)
                mnbtNew.ToolTipText = _TL(2866)
                mnbtsave.ToolTipText = _TL(2867)
                mnbtDelete.ToolTipText = _TL(2868)
                mnbtPrint.ToolTipText = _TL(2869)
                mnbtPreview.ToolTipText = _TL(2870)
                btok.Text = _TL(2871)
                btcancel.Text = _TL(2872)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub frmsections_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmsections_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmsections_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' In VIRTUAL mode the print preview button is hidden.
            If VIRTUAL Then
                mnbtPreview.Visible = False
            End If
            ' The connection is opened only for the load and closed straight after it, as in each
            ' other database action here.
            Dim dbconn As ADODB.Connection
            Translate()
            With vs
                .Cols(1).Caption = IIf(_ML, _TL(2873), "Sectie")
                .Cols(0).Width = 15
                .Cols(2).Visible = False
            End With
            dbconn = mysql.open
            LoadSections(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub LoadSections(ByVal dbconn As ADODB.Connection)
        Try
            Dim rsm As ADODB.Recordset
            rsm = New ADODB.Recordset
            rsm.Open(" SELECT fldsectionid,fldsectionname from tblsections order by fldsort,fldsectionid;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rsm.EOF = False
                ' Each row is tab-separated into the three columns: empty marker, section name,
                ' section ID.
                vs.AddItem(ControlChars.Tab & rsm.Fields("fldsectionname").Value & ControlChars.Tab & rsm.Fields("fldsectionid").Value)
                rsm.MoveNext()
            End While
            rsm.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub Addsection()
        ' A new row carries ID 0, which savesection treats as not yet stored.
        vs.AddItem(ControlChars.Tab & ControlChars.Tab & "0")
    End Sub
    Private Sub Deletesection()
        If MsgBox(IIf(_ML, _TL(3074), "Sectie verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
            With vs
                ' Rows are hidden rather than removed so the next save still knows their IDs and
                ' can delete them.
                If .Row >= .Rows.Fixed Then
                    .Rows(.Row).Visible = False
                    blnchanged = True
                End If
            End With
        End If
    End Sub
    Private Sub savesection(ByVal dbconn As ADODB.Connection)
        Try
            Dim i As Integer = 0
            Dim ID As Integer
            Dim Description As String
            ' The loop index doubles as fldsort, so the order left by dragging becomes the stored
            ' order; for example, a section dragged to grid row 2 is saved with fldsort 2.
            For i = 1 To vs.Rows.Count - 1
                ID = CStr(vs.GetDataDisplay(i, 2))
                With vs
                    If .Rows(i).Visible Then
                        Description = vs.GetDataDisplay(i, 1)
                        ' Backslashes are escaped before quotes so the backslash added for a quote
                        ' is not doubled again; O'Brien is sent as O\'Brien.
                        dbconn.Execute("replace into tblsections (fldsectionid,fldsectionname,fldsort)values(" + CStr(ID) + ",'" + Description.Replace("\", "\\").Replace("'", "\'") + "'," + CType(i, String) + ");")
                        ' For ID 0 the generated key is read back and written into the hidden
                        ' column, so a later save in the same session replaces that record instead
                        ' of inserting another.
                        If ID = 0 Then
                            ID = CType(mysql.GetInsertID(dbconn), Integer)
                            vs.SetData(i, 2, ID)
                        End If
                    Else
                        ' Objects pointing at the section are reset to 0 before the section row is
                        ' deleted. Hidden rows stay in the grid, so every later save repeats these
                        ' statements for them.
                        dbconn.Execute(" update tblobjects set fldsection = 0 where fldsection = " & CType(ID, String) + ";")
                        dbconn.Execute(" delete from tblsections where fldsectionid = " & CType(ID, String) + ";")
                    End If
                End With
            Next
            blnchanged = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open
            If blnchanged = True Then
                savesection(dbconn)
            End If
            mysql.Close(dbconn)
            ' If saving threw, blnchanged is still True and the form stays open with the edits
            ' intact.
            If blnchanged = False Then
                Me.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub vs_AfterDragRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vs.AfterDragRow
        blnchanged = True
    End Sub
    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles vs.AfterEdit
        blnchanged = True
    End Sub
    Private Sub mnbtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNew.Click
        Addsection()
    End Sub

    Private Sub mnbtsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtsave.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open
            If blnchanged = True Then
                savesection(dbconn)
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnbtDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtDelete.Click
        Deletesection()
    End Sub

    Private Sub mnbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        Dim pp As New clPrintPreview
        ' Prints the grid directly; the preview handler below passes True instead to show a
        ' preview first.
        pp.PrintFlex(vs, Me.ParentForm, PrintGridFlags.None, False, Text, False)
    End Sub

    Private Sub mnbtPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPreview.ButtonClick
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Me.ParentForm, PrintGridFlags.None, True, Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        ' Prints an image of the whole form rather than the grid contents.
        pp.PrintForm(Me, True)
    End Sub

    Private Sub vs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.Click

    End Sub
End Class
