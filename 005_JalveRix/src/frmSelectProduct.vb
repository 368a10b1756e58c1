''' <summary>
''' Product picker dialog. It fills the vsProduct grid from tblproducts and filters the rows by
''' product type, by the group in cboGroups, by a description prefix typed by the user, and
''' optionally by the sales flag. Each event handler (type change, group change, key press) opens
''' its own connection, calls LoadProducts and closes the connection in Finally. MemTypes remembers
''' the type filter from the first load so that later reloads reuse it. A double-click or OK copies
''' the selected row's id and description into result and ResultDescription and closes the dialog
''' with OK. Cancel clears both fields.
''' </summary>
Public Class frmSelectProduct
    Dim mysql As New clMySQL
    Public result As Long
    Public ResultDescription As String = ""
    Public blnLoading As Boolean = False
    Public MemTypes As clGlobal.enTypeProduct = clGlobal.enTypeProduct.All
    Private cm As New clCommon
    ''' <summary>
    ''' Captions are replaced only when clGlobal._ML is set. Otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(2438)
                Label1.Text = clGlobal._TL(2439)
                vsProduct.Cols("article").Caption = clGlobal._TL(2440)
                vsProduct.Cols("description").Caption = clGlobal._TL(2441)
                btOK.Text = clGlobal._TL(2442)
                btcancel.Text = clGlobal._TL(2443)
                Label2.Text = clGlobal._TL(3179)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub vsProduct_DoubleClick(sender As Object, e As System.EventArgs) Handles vsProduct.DoubleClick
        SelectProduct()
    End Sub
    ''' <summary>
    ''' Escapes backslashes first and then doubles single quotes so user text can sit inside a
    ''' quoted SQL literal. For example, O'Brien becomes O''Brien. Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
    Public Sub LoadProducts(ByVal dbconn As ADODB.Connection, Optional ByVal lTypes As clGlobal.enTypeProduct = clGlobal.enTypeProduct.All, Optional ByVal lDescription As String = "", Optional ByVal Salesonly As Boolean = False)
        Try
            Me.cboTypes.Visible = True
            Me.MemTypes = lTypes
            ' Keeps only row 0, the header row, so each reload replaces the list instead of
            ' appending to it.
            Me.vsProduct.Rows.Count = 1
            Me.vsProduct.Redraw = False
            Dim sqladd As String = ""
            ' A specific type filters on fldtype directly. Rent filters on a nonzero fldqtyextra.
            ' Guarantee forces fldtype 1 and hides cboTypes. Only All falls through to the
            ' cboTypes choice.
            If lTypes <> clGlobal.enTypeProduct.All And lTypes <> clGlobal.enTypeProduct.Rent And lTypes <> clGlobal.enTypeProduct.Guarantee Then
                sqladd = " AND fldtype = " & lTypes & " "
            ElseIf lTypes = clGlobal.enTypeProduct.Rent Then
                sqladd = " and fldqtyextra <> 0 "
            ElseIf lTypes = clGlobal.enTypeProduct.Guarantee Then
                sqladd = " and fldtype = " & 1
                Me.cboTypes.Visible = False
            Else
                ' With All, cboTypes index 0 matches fldtype 0, 1 or 2, index 1 matches 3, and
                ' index 2 matches 4. Any other index adds no type clause.
                If Me.cboTypes.SelectedIndex = 0 Then
                    sqladd = " and (fldtype = " & 0 & " or fldtype = " & 1 & " or fldtype = " & 2 & ") "
                ElseIf Me.cboTypes.SelectedIndex = 1 Then
                    sqladd = " and fldtype = " & 3 & " "
                ElseIf Me.cboTypes.SelectedIndex = 2 Then
                    sqladd = " and fldtype = " & 4 & " "
                End If
            End If
            ' An empty group text adds no clause. This is why LoadGroups puts a blank first entry
            ' in the list.
            If Me.cboGroups.vComboBox.Text.Length > 0 Then sqladd &= " and fldgroup = '" & SqlText(Me.cboGroups.vComboBox.Text) & "'"
            ' This is a prefix match. For example, lDescription "ab" becomes like 'ab%'.
            If lDescription.Length > 0 Then sqladd &= " AND flddescription like '" & SqlText(lDescription) & "%' "
            If Salesonly Then sqladd &= " and fldsales = 1 "
            Dim mytable As New ADODB.Recordset
            mytable.Open(" SELECT fldProductID, fldDescription, fldArticlenr  FROM tblproducts  WHERE NOT fldDeleted " & sqladd & " ORDER BY fldDescription  ;", dbconn, 0, 1)
            While Not mytable.EOF
                ' The leading tab leaves column 0 empty. Product id, article number and
                ' description then fill columns 1 to 3.
                Me.vsProduct.AddItem(ControlChars.Tab & mytable.Fields("fldProductID").Value & ControlChars.Tab & mytable.Fields("fldarticlenr").Value & ControlChars.Tab & mytable.Fields("flddescription").Value)
                mytable.MoveNext()
            End While
            mytable.Close()
            mytable = Nothing
            Me.vsProduct.Redraw = True
            ' Groups are queried only once, on the first load that finds the combo empty.
            If Me.cboGroups.Items.Count = 0 Then LoadGroups(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub LoadGroups(ByVal dbconn As ADODB.Connection)
        Try
            Dim mytable As New ADODB.Recordset
            Dim sqlstring As String = " SELECT fldgroup from tblproducts GROUP BY fldgroup ORDER BY fldgroup;"
            Me.cboGroups.Items.Clear()
            Me.cboGroups.Items.Add("")
            mytable.Open(sqlstring, dbconn, 0, 1)
            While Not mytable.EOF
                Me.cboGroups.Items.Add(mytable.Fields("fldgroup").Value)
                mytable.MoveNext()
            End While
            mytable.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Row 0 is the header, so with no data row selected nothing happens and the dialog stays open.
    ''' </summary>
    Private Sub SelectProduct()
        If Me.vsProduct.Row > 0 Then
            Me.result = Me.vsProduct.GetData(Me.vsProduct.Row, "productid")
            Me.ResultDescription = Me.vsProduct.GetData(Me.vsProduct.Row, "description")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub frmSelectProduct_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' filtering
        Select Case Asc(e.KeyChar)
            Case 8
                Me.txtSearch.Clear()
            Case Else
                Me.txtSearch.Text &= e.KeyChar.ToString
        End Select
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' This reload passes no Salesonly argument, so it uses the default False.
            LoadProducts(dbconn, MemTypes, txtSearch.Text)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub frmSelectProduct_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Translate()
        cboTypes.Items.Add("Presys")
        cboTypes.Items.Add("Cassys")
        cboTypes.Items.Add("Shop")
        ' The three entries were just added, so SelectedIndex starts at -1. Assigning the stored
        ' index raises cboTypes_SelectedIndexChanged, which saves the index and performs the first
        ' load.
        Me.cboTypes.SelectedIndex = cm.GetRegister("shared", "selecttypeproduct", "0")
        ' Column 2 holds the article number in the AddItem layout, so ST1(114) controls whether
        ' that column is shown.
        vsProduct.Cols(2).Visible = clGlobal.ST1(114)
    End Sub
    Private Sub cbGroups_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboGroups.SelectedIndexChanged
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            LoadProducts(dbconn, Me.MemTypes, txtSearch.Text)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub cboTypes_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboTypes.SelectedIndexChanged
        ' Persisting the index lets the next opening of the dialog restore the same type choice.
        cm.SaveRegister("shared", "selecttypeproduct", Me.cboTypes.SelectedIndex)
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            LoadProducts(dbconn, MemTypes, txtSearch.Text, clGlobal.ST1(317))
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btcancel_Click(sender As Object, e As System.EventArgs) Handles btcancel.Click
        ' Resetting the fields means callers reading result after Cancel see 0 and an empty
        ' description.
        Me.result = 0
        Me.ResultDescription = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btOK_Click(sender As Object, e As System.EventArgs) Handles btOK.Click
        SelectProduct()
    End Sub
    Private Sub txtSearch_GotFocus(sender As Object, e As System.EventArgs) Handles txtSearch.GotFocus
        ' Focus is moved off txtSearch, so its text is built only by the form's KeyPress handler
        ' and is not edited directly.
        Me.cboTypes.Focus()
    End Sub
End Class
