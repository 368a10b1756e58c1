' 017's Instellingen -> Gebruikers opens this screen. It keeps the users in
' tblusers with their log-on name and password, alias and description, language, the rights they
' have (fldfunction: administrator, manager, user, light user, as clGlobal.UserFunction), the mail
' queue and time registration. Deleting flags a user deleted on save.
Imports JalveRix

Public Class frmUsers
    Inherits Form

    ''' <summary>
    ''' Rows are added through the grid's new-row line, but they cannot be deleted there. The delete
    ''' button hides rows instead, and SaveUsers turns hidden rows into deleted ones.
    ''' </summary>
    Friend ReadOnly vs As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AllowUserToDeleteRows = False}
    Friend WithEvents mnbtDelete As New ToolStripButton("Verwijderen")
    Friend WithEvents mnbtSave As New ToolStripButton("Bewaren")
    Friend WithEvents btOK As New ToolStripButton("OK")
    Private mysql As New clMySQL
    ''' <summary>
    ''' A user's fldfunction is stored as the position in this array, so reordering the array
    ''' changes the rights that existing users have.
    ''' </summary>
    Private Shared ReadOnly Functions As String() = {"Administrator", "Manager", "Gebruiker", "Beperkte gebruiker"}
    ''' <summary>
    ''' A user's fldlanguage is stored as the position in this array.
    ''' </summary>
    Private Shared ReadOnly Languages As String() = {"Nederlands", "Frans", "Engels", "Duits", "Deens"}

    Public Sub New()
        Text = "Gebruikers"
        ClientSize = New Size(900, 400)
        ' The hidden id stays empty for rows typed in since loading, and SaveUsers reads an empty
        ' id as 0, which means insert.
        vs.Columns.Add("flduserid", "id") : vs.Columns(0).Visible = False
        vs.Columns.Add("fldusername", "Gebruiker")
        vs.Columns.Add("fldpassword", "Paswoord")
        vs.Columns.Add("fldalias", "Alias")
        vs.Columns.Add(New DataGridViewComboBoxColumn With {.Name = "fldfunction", .HeaderText = "Rechten", .DataSource = Functions})
        vs.Columns.Add(New DataGridViewComboBoxColumn With {.Name = "fldlanguage", .HeaderText = "Taal", .DataSource = Languages})
        vs.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "fldmailque", .HeaderText = "Mail wachtrij"})
        vs.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "fldtimeregistration", .HeaderText = "Tijdsregistratie"})
        vs.Columns.Add("flddescription", "Omschrijving")
        Dim ts As New ToolStrip
        ts.Items.AddRange({mnbtDelete, mnbtSave, btOK})
        Controls.AddRange({vs, ts})
        LoadUsers()
    End Sub

    Private Sub LoadUsers()
        vs.Rows.Clear()
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        ' Users already flagged deleted are not loaded, so they cannot be edited again from this
        ' screen.
        rs.Open("select * from tblusers where flddeleted = 0 order by fldusername;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            ' Values above the list are clamped to its last entry. For example, a fldfunction of 5
            ' is shown as "Beperkte gebruiker" and is saved back as 3.
            vs.Rows.Add(rs.Fields("flduserid").Value, rs.Fields("fldusername").Value, rs.Fields("fldpassword").Value, rs.Fields("fldalias").Value,
                        Functions(Math.Min(3, CInt(rs.Fields("fldfunction").Value))), Languages(Math.Min(4, CInt(rs.Fields("fldlanguage").Value))),
                        rs.Fields("fldmailque").Value <> 0, rs.Fields("fldtimeregistration").Value <> 0, rs.Fields("flddescription").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.Close(dbconn)
    End Sub

    ' New users (no id) are inserted, the others updated; a hidden row is flagged deleted.
    Friend Sub SaveUsers()
        ' This commits the cell still being edited, so that value is saved too.
        vs.EndEdit()
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        For Each r As DataGridViewRow In vs.Rows
            ' Rows with an empty user name are skipped, whether they are new or existing.
            If r.IsNewRow OrElse ("" & r.Cells("fldusername").Value).Length = 0 Then Continue For
            Dim id As Long = Val("" & r.Cells("flduserid").Value)
            ' An entry that is not found gives -1, which is stored as 0. An unticked checkbox in a
            ' new row has no value and is stored as 0.
            Dim values As New List(Of Object) From {"" & r.Cells("fldusername").Value, "" & r.Cells("fldpassword").Value, "" & r.Cells("fldalias").Value,
                Math.Max(0, Array.IndexOf(Functions, r.Cells("fldfunction").Value)), Math.Max(0, Array.IndexOf(Languages, r.Cells("fldlanguage").Value)),
                If(r.Cells("fldmailque").Value = True, 1, 0), If(r.Cells("fldtimeregistration").Value = True, 1, 0), "" & r.Cells("flddescription").Value, If(r.Visible, 0, 1)}
            ' The id goes last because it fills the WHERE parameter of the update.
            If id <> 0 Then values.Add(id)
            JalveRix.RunSql(dbconn, If(id = 0, "insert into tblusers (fldusername,fldpassword,fldalias,fldfunction,fldlanguage,fldmailque,fldtimeregistration,flddescription,flddeleted)values(?,?,?,?,?,?,?,?,?);",
                                               "update tblusers set fldusername = ?,fldpassword = ?,fldalias = ?,fldfunction = ?,fldlanguage = ?,fldmailque = ?,fldtimeregistration = ?,flddescription = ?,flddeleted = ? where flduserid = ?;"), values.ToArray())
            ' The new id is written back, so saving again updates the row instead of inserting it
            ' twice. A new row hidden before saving is still inserted, with flddeleted set to 1.
            If id = 0 Then r.Cells("flduserid").Value = mysql.GetInsertID(dbconn, "")
        Next
        mysql.Close(dbconn)
    End Sub

    Private Sub mnbtDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnbtDelete.Click
        If vs.CurrentRow IsNot Nothing AndAlso Not vs.CurrentRow.IsNewRow Then
            Dim r As DataGridViewRow = vs.CurrentRow
            ' The grid cannot hide the row that holds the current cell, so the current cell is
            ' cleared first.
            vs.CurrentCell = Nothing
            r.Visible = False
        End If
    End Sub

    Private Sub mnbtSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnbtSave.Click
        SaveUsers()
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btOK.Click
        SaveUsers()
        Close()
    End Sub
End Class
