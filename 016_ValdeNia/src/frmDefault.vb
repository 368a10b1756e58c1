' A dialog for choosing, deleting or naming a stored default letter, filtered by language and
' category. Getdocuments must be called first: it fills both combos from fixed entries and the
' category table, then enables a timer whose tick loads the matching letters into the list. After
' that, changing either combo reloads the list, and a language change also writes the chosen
' language id to the "editor" registry section. OK or a double-click runs SelectDocument, which
' acts according to DocAction and sets lResult and DialogResult for the caller.
Imports JalveRix
Imports ADODB
Imports ValdeNia.Local

Public Class frmDefault
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Starts at 255, the id of the general language entry. Getdocuments sets it, and it is read by
    ''' PreLoad to preselect a combo entry and by the first timer-driven load.
    ''' </summary>
    Dim currentlanguage As clGlobal.Languages = 255
    ''' <summary>
    ''' Holds the selected letter in Open mode, or a new unsaved Document in SaveAS mode. Cancel
    ''' sets it to Nothing. Delete mode leaves it unchanged.
    ''' </summary>
    Public lResult As Document
    ''' <summary>
    ''' Becomes True only at the end of a successful PreLoad. Setting SelectedIndex inside PreLoad
    ''' raises the SelectedIndexChanged handlers, and this flag keeps them from querying before the
    ''' combos are complete. If PreLoad fails, combo changes never reload the list.
    ''' </summary>
    Dim blnLoaded As Boolean = False
    Public DocAction As clGlobal.DocumentAction = clGlobal.DocumentAction.Open
    Dim CM As New clCommon()

    ''' <summary>
    ''' currentlanguage is assigned before PreLoad so the matching language entry gets preselected.
    ''' The letter query is deferred to the timer tick. DocAction is set last, and SaveAS mode
    ''' reveals the name label and text box.
    ''' </summary>
    Public Sub Getdocuments(dbConn As ADODB.Connection, Optional lLanguage As clGlobal.Languages = 255, Optional ByVal lDocAction As clGlobal.DocumentAction = clGlobal.DocumentAction.Open)
        currentlanguage = lLanguage
        PreLoad(dbConn)
        tmrload.Enabled = True
        DocAction = lDocAction
        If DocAction = clGlobal.DocumentAction.SaveAS Then
            ToolStripLabel3.Visible = True
            txtSaveAs.Visible = True
        End If
    End Sub

    Private Sub DoLoaddocuments()
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            ' Uses the language passed to Getdocuments, not the combo selection. Any exception
            ' here, including no category being selected, is caught and reported.
            LoadDocuments(dbconn, currentlanguage, CType(cbCategorie.SelectedItem, clsLibrary.lstItem).GetID)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' The connection is closed only if open succeeded, so a failed open does not also fail
            ' in cleanup.
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    Private Sub PreLoad(dbconn As ADODB.Connection)
        Dim rs As Recordset
        Try
            ' Each language item is added and then selected if its id equals currentlanguage, so
            ' Count - 1 always points at the item just added. If currentlanguage matches no entry,
            ' nothing is selected and txtLanguage stays empty.
            cbLanguage.Items.Add(New clsLibrary.lstItem(255, IIf(clGlobal._ML, clGlobal._TL(3085), "Algemeen"), "", 0))
            If currentlanguage = 255 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            cbLanguage.Items.Add(New clsLibrary.lstItem(0, IIf(clGlobal._ML, clGlobal._TL(3086), "Nederlands"), "", 0))
            If currentlanguage = 0 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            cbLanguage.Items.Add(New clsLibrary.lstItem(1, IIf(clGlobal._ML, clGlobal._TL(3087), "Frans"), "", 0))
            If currentlanguage = 1 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            cbLanguage.Items.Add(New clsLibrary.lstItem(2, IIf(clGlobal._ML, clGlobal._TL(3088), "Engels"), "", 0))
            If currentlanguage = 2 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            cbLanguage.Items.Add(New clsLibrary.lstItem(3, IIf(clGlobal._ML, clGlobal._TL(3089), "Duits"), "", 0))
            If currentlanguage = 3 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            ' The Danish entry has no _TL lookup, so its caption does not change with translation.
            cbLanguage.Items.Add(New clsLibrary.lstItem(4, "Deens", "", 0))
            If currentlanguage = 4 Then cbLanguage.SelectedIndex = cbLanguage.Items.Count - 1
            txtLanguage.Text = cbLanguage.Text

            ' The general category with id "0" is added first. Selecting index 0 below therefore
            ' picks it, matching LoadDocuments' default category of 0.
            cbCategorie.Items.Add(New clsLibrary.lstItem("0", IIf(clGlobal._ML, clGlobal._TL(3085), "Algemeen"), "", 0))
            rs = New Recordset
            ' Deleted categories are skipped, and the rest keep the fldsort order in the combo.
            rs.Open("select fldcategoryid,flddescription FROM tbldocumentcategory WHERE flddeleted = 0 ORDER BY fldsort", dbconn)
            Do Until rs.EOF
                cbCategorie.Items.Add(New clsLibrary.lstItem(rs.Fields("fldcategoryid").Value, rs.Fields("flddescription").Value, "", 0))
                rs.MoveNext()
            Loop
            rs.Close()
            ' This raises cbCategorie_SelectedIndexChanged, but blnLoaded is still False, so no
            ' query runs yet.
            cbCategorie.SelectedIndex = 0
            txtCategorie.Text = cbCategorie.Text
            blnLoaded = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The list is cleared before querying, so a failed query leaves it empty. Both ids are
    ''' concatenated into the SQL as numbers; for example, language 0 and category 3 give "WHERE
    ''' fldlanguageid = 0 AND fldcategoryid = 3". Results are sorted by letter name.
    ''' </summary>
    Private Sub LoadDocuments(dbconn As ADODB.Connection, lLanguage As clGlobal.Languages, Optional lCat As Integer = 0)
        Dim rs As Recordset
        Try
            lstDocuments.Items.Clear()
            rs = New Recordset
            rs.Open("Select fldletterid,fldlettername,fldlanguageid,fldcategoryid,fldversion from tbldefaultletters WHERE fldlanguageid = " & lLanguage & " AND fldcategoryid = " & lCat & " ORDER BY fldlettername;", dbconn)
            Do Until rs.EOF
                lstDocuments.Items.Add(New Document(rs.Fields("fldletterid").Value, rs.Fields("fldlettername").Value, rs.Fields("fldlanguageid").Value, rs.Fields("fldcategoryid").Value, rs.Fields("fldversion").Value))
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        ' Setting DialogResult closes the form when it is shown modally, so the caller sees Cancel
        ' with no result.
        lResult = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try
            ' A connection is opened for every mode, though only Delete uses it.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            SelectDocument(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The outcome depends on DocAction. In Open and Delete with nothing selected, nothing happens
    ''' and the dialog stays open. Delete removes the row immediately after confirmation and returns
    ''' OK without setting lResult. SaveAS requires a non-empty name and builds a Document with id
    ''' "0" and version 0 from the current combo selections; it does not write to the database here.
    ''' </summary>
    Private Sub SelectDocument(dbconn As ADODB.Connection)
        Try
            If DocAction = clGlobal.DocumentAction.Open Then
                If lstDocuments.SelectedIndex > -1 Then
                    lResult = CType(lstDocuments.SelectedItem, Document)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            ElseIf DocAction = clGlobal.DocumentAction.Delete Then
                If lstDocuments.SelectedIndex > -1 Then
                    If MsgBox(IIf(clGlobal._ML, clGlobal._TL(458), "Document verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                        dbconn.Execute(" DELETE FROM tbldefaultletters where fldletterid = " & CType(lstDocuments.SelectedItem, Document).GetID & ";")
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            ElseIf DocAction = clGlobal.DocumentAction.SaveAS Then
                If txtSaveAs.Text.Length > 0 Then
                    lResult = New Document("0", txtSaveAs.Text, CType(cbLanguage.SelectedItem, clsLibrary.lstItem).GetID, CType(cbCategorie.SelectedItem, clsLibrary.lstItem).GetID, 0)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    MsgBox(IIf(clGlobal._ML, clGlobal._TL(459), "Geef een document naam!"), MsgBoxStyle.Information, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbLanguage_DropDown(sender As Object, e As EventArgs) Handles cbLanguage.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLanguage.SelectedIndexChanged
        GetDocumentsByLanguage(cbLanguage.SelectedItem, cbCategorie.SelectedItem)
    End Sub

    ''' <summary>
    ''' Takes the language from lItem but reads the category straight from the combo. After preload,
    ''' every change reloads the list and then stores the language id in the registry, even if the
    ''' load reported an error.
    ''' </summary>
    Private Sub GetDocumentsByLanguage(lItem As clsLibrary.lstItem, lcategorie As clsLibrary.lstItem)
        Try
            If blnLoaded = True Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                LoadDocuments(dbconn, CType(lItem.GetID, clGlobal.Languages), CType(cbCategorie.SelectedItem, clsLibrary.lstItem).GetID)
                mysql.Close(dbconn)
                CM.SaveRegister("editor", "lastdocumentlanguage", CStr(CType(cbLanguage.SelectedItem, clsLibrary.lstItem).GetID))
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbCategorie_DropDown(sender As Object, e As EventArgs) Handles cbCategorie.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    ''' <summary>
    ''' Reloads using the current language combo. Unlike a language change, nothing is written to
    ''' the registry.
    ''' </summary>
    Private Sub cbCategorie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCategorie.SelectedIndexChanged
        Try
            If blnLoaded = True Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                LoadDocuments(dbconn, CType(cbLanguage.SelectedItem, clsLibrary.lstItem).GetID, CType(cbCategorie.SelectedItem, clsLibrary.lstItem).GetID)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Behaves exactly like OK, so a double-click carries out the current mode's action on the
    ''' selected item.
    ''' </summary>
    Private Sub lstDocuments_DoubleClick(sender As Object, e As EventArgs) Handles lstDocuments.DoubleClick
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            SelectDocument(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmDefault_Load(sender As Object, e As EventArgs) Handles Me.Load
        Translate()
    End Sub

    ''' <summary>
    ''' Captions are replaced only when _ML is set; otherwise the form keeps its designer text.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(452)
                ToolStripLabel1.Text = clGlobal._TL(453)
                ToolStripLabel2.Text = clGlobal._TL(454)
                btOK.Text = clGlobal._TL(456)
                btcancel.Text = clGlobal._TL(457)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub tmrload_Tick(sender As Object, e As EventArgs) Handles tmrload.Tick
        ' The timer is disabled first so the document load runs once per Getdocuments call.
        tmrload.Enabled = False
        DoLoaddocuments()
    End Sub

    ''' <summary>
    ''' The text box is updated by hand here. Assigning SelectedItem raises SelectedIndexChanged,
    ''' which reloads the list and saves the language.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btSelectLanguage.Click
        Dim litem As clsLibrary.lstItem = CM.SelectFromList(cbLanguage)
        If Not IsNothing(litem) Then
            txtLanguage.Text = litem.GetDescription
            cbLanguage.SelectedItem = litem
        End If
    End Sub

    Private Sub btSelectCategorie_Click(sender As Object, e As EventArgs) Handles btSelectCategorie.Click
        ' Same pattern for categories: assigning SelectedItem triggers the reload through
        ' cbCategorie_SelectedIndexChanged.
        Dim litem As clsLibrary.lstItem = CM.SelectFromList(cbCategorie)
        If Not IsNothing(litem) Then
            txtCategorie.Text = litem.GetDescription
            cbCategorie.SelectedItem = litem
        End If
    End Sub
End Class
