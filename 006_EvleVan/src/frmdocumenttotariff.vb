' frmTariff's "documents" button opens this dialog. It links one letter
' (tbldefaultletters) for one moment and language to several tariffs at once, in the
' tbltarifflanguage columns that frmTariff's common tab shows per tariff.
Imports JalveRix
Imports JalveRix.clsLibrary

Public Class frmdocumenttotariff
    Inherits Form

    ''' <summary>
    ''' Each entry holds a tbltarifflanguage column name and a display label, separated by a
    ''' semicolon. The column receives the document id.
    ''' </summary>
    Private Shared ReadOnly Moments As String() = {"flddocnoobject;Geen object", "flddocnoconfirm;niet bevestigd", "flddocautodelete;automatisch verwijderd", "flddocconfirm;Bevestigd", "flddocconfirmfixed;Bevestigd (vast object)", "flddocpayement;Ontvangst betaling", "flddocpayementcomplete;Ontvangst betaling (compleet)", "flddoc8weekbefore;8 weken voor aankomst", "flddoc4weekbefore;4 weken voor aankomst", "flddoc2weekbefore;2 weken voor aankomst", "flddoc1weekbefore;1 week voor aankomst", "flddoc1daybefore;1 dag voor aankomst", "flddocarrival;aankomst", "flddocdeparture;vertrek", "flddoc2weekafter;2 weken na vertrek"}
    Friend ReadOnly cbMoment As New ComboBox With {.Left = 12, .Top = 12, .Width = 250, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend ReadOnly cbLanguage As New ComboBox With {.Left = 270, .Top = 12, .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btDocument As New Button With {.Text = "Document...", .Left = 12, .Top = 44, .Width = 100}
    Friend ReadOnly lblDocument As New Label With {.Left = 120, .Top = 48, .Width = 270}
    Friend ReadOnly lstTariffs As New CheckedListBox With {.Left = 12, .Top = 76, .Width = 378, .Height = 240, .CheckOnClick = True}
    Friend WithEvents btOK As New Button With {.Text = "OK", .Left = 234, .Top = 326}
    Private mysql As New clMySQL
    ''' <summary>
    ''' The value stays 0 until a document is picked. Pressing OK without picking one writes 0 into
    ''' the chosen column.
    ''' </summary>
    Friend Document As Long = 0

    Public Sub New()
        Text = "Documenten koppelen aan tarieven"
        ClientSize = New Size(402, 360)
        For Each m In Moments
            ' The column name is stored as the item's info, which btOK_Click reads back through
            ' GetInfo.
            cbMoment.Items.Add(New lstItem(0, m.Split(";"c)(1), m.Split(";"c)(0), 0))
        Next
        ' The selected position is written as fldlanguage, so this order decides which language
        ' the link is saved for.
        cbLanguage.Items.AddRange({"Nederlands", "Frans", "Engels", "Duits", "Deens"})
        cbMoment.SelectedIndex = 0 : cbLanguage.SelectedIndex = 0
        Dim btCancel As New Button With {.Text = "Annuleren", .Left = 315, .Top = 326, .DialogResult = DialogResult.Cancel}
        Controls.AddRange({cbMoment, cbLanguage, btDocument, lblDocument, lstTariffs, btOK, btCancel})
        CancelButton = btCancel
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        rs.Open("select fldtariffid,fldtariffname from tbltariffnames where flddeleted = 0 order by fldtariffname;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            ' The tariff name is kept with the id so that a new tbltarifflanguage row can be given
            ' a name.
            lstTariffs.Items.Add(New lstItem(rs.Fields("fldtariffid").Value, rs.Fields("fldtariffname").Value, "", 0))
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.Close(dbconn)
    End Sub

    Private Sub btDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btDocument.Click
        Dim title As String = lblDocument.Text
        Dim edit As New ValdeNia.editor
        edit.GetDocument(Document, title)
        ' The label shows whatever title holds after the editor call.
        lblDocument.Text = title
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btOK.Click
        Dim column As String = CType(cbMoment.SelectedItem, lstItem).GetInfo
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        For Each t As lstItem In lstTariffs.CheckedItems
            ' An existing row for the tariff and language keeps its name and other document
            ' columns, and only the chosen column changes. The column name is concatenated into
            ' the text because it cannot be a parameter. It only ever comes from Moments.
            JalveRix.RunSql(dbconn, "insert into tbltarifflanguage (fldtariffid,fldlanguage,fldtariffname," & column & ")values(?,?,?,?) on duplicate key update " & column & " = values(" & column & ");",
                            CInt(t.GetID), cbLanguage.SelectedIndex, t.GetDescription, CInt(Document))
        Next
        mysql.Close(dbconn)
        ' If no tariff is checked, nothing is written, but the dialog still closes with OK.
        DialogResult = DialogResult.OK
    End Sub
End Class
