' Lets the user either pick an existing object or type a name for a new one, then hides itself
' with the choice in Result and ResultName for the caller to read. On load, the list is filled
' from tblobjects. On OK, typed text inserts a new row and the new id becomes Result, while a list
' selection supplies its stored id and name. Typing deselects the list, and picking from the list
' clears the text.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmNewObject
    ''' <summary>
    ''' Zero means cancelled; otherwise the id of the chosen or newly inserted object.
    ''' </summary>
    Public Result As Long = 0
    Public ResultName As String = "?"
    Private mysql As New clMySQL
    Private cm As New clCommon
    Private Sub Translate()
        Try
            ' Captions are replaced only when _ML is set.
            If _ML Then
                Me.Text = _TL(2797)
                Label1.Text = _TL(2798)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub frmNewObject_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmNewObject_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge into the main form's toolbar so its buttons do not stay there after
        ' closing.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    Private Sub frmNewObject_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Translate()
            Dim mycon As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Lists only undeleted objects with layout id 0, ordered by fldsort and then by id.
            Dim sSQL As String = " SELECT fldobjectid,fldobjectname from tblobjects where fldlayoutid = 0 and flddeleted = 0 order by fldsort,fldobjectid"
            Dim myRec As New ADODB.Recordset
            myRec.Open(sSQL, mycon)
            While Not myRec.EOF
                ' Each item keeps the id and name that OK reads back through GetID and
                ' GetDescription.
                Dim item As New clsLibrary.lstItem(myRec.Fields("fldobjectid").Value, myRec.Fields("fldobjectname").Value, "", 0)
                lstObjects.Items.Add(item)
                myRec.MoveNext()
            End While
            myRec.Close()
            mysql.Close(mycon)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub lstObjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstObjects.SelectedIndexChanged
        txtObject.Clear()
    End Sub
    Private Sub txtObject_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtObject.TextChanged
        If txtObject.TextLength > 0 Then
            lstObjects.SelectedIndex = -1
        End If
    End Sub
    Private Sub btCancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Result = 0
        ' Hiding rather than closing keeps Result readable by the caller.
        Me.Hide()
    End Sub
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btok.Click
        ' Typed text wins over any list selection.
        If txtObject.TextLength > 0 Then 'new object
            Dim mycon As ADODB.Connection = Nothing
            Try
                mycon = mysql.open("", "", "", "", True)
                mycon.Execute("INSERT INTO tblobjects (fldobjectid,fldobjectname,fldlayoutid,fldsection,fldobjecttype,fldpicture,flddeleted)value(0,'" & mysql.sqlChar(txtObject.Text) & "',0,0,0,'',0);")
                ' GetInsertID runs on the same connection as the insert, so it must come before
                ' the Finally block closes mycon.
                Result = mysql.GetInsertID(mycon, "")
                ResultName = txtObject.Text
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                ' On failure the dialog stays open and Result keeps its previous value.
                Exit Sub
            Finally
                If mycon IsNot Nothing Then mysql.Close(mycon)
            End Try
            Me.Hide()
        ElseIf lstObjects.SelectedIndex > -1 Then ' existing object
            Dim item As clsLibrary.lstItem
            item = lstObjects.SelectedItem
            Result = item.GetID
            ResultName = item.GetDescription
            Me.Hide()
        End If
    End Sub
End Class
