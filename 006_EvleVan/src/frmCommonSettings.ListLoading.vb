' Fills the settings form's grids from lists held in clGlobal or from database queries, and writes
' the object-criteria and document-category grids back through parameterised ADO commands. Each
' loader turns off redraw and new-row entry while it sizes the grid to one header row plus one row
' per item. Each loader then turns both back on in Finally, so the grid stays editable even after
' an error has gone to mysql.Errorhandler. The save methods walk rows from 1 upward, treat a
' hidden row as deleted and use the row index as the sort order. They choose INSERT or UPDATE by
' whether the row already has a database identity. Every statement goes through
' ExecuteWithParameters, whose values must follow the order of the ? markers.
Imports System.Drawing.Printing
Imports JalveRix
Imports DormeRex
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports ADODB

Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

#Region "Paymethod"

    Private Sub LoadPaymethods()
        Try

            vsPay.AllowAddNew = False
            vsPay.Redraw = False

            Dim row As Integer

            ' Row 0 is the header, so three pay methods need four rows and data starts at row 1.
            vsPay.Rows.Count = clGlobal.PayMethodes.Count + 1
            row = 1
            For Each i As clsLibrary.lstItem In clGlobal.PayMethodes
                ' The lstItem object itself is stored in the cell, so later code can read its ID
                ' and description back from the grid.
                vsPay(row, "fldmethod") = i

                Dim sDescription As String = i.GetInfo
                vsPay(row, "description") = sDescription

                row += 1
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Sizing runs in Finally, so column 1 is fitted even when filling stopped partway.
            vsPay.AutoSizeCols(1)
            vsPay.AllowAddNew = True
            vsPay.Redraw = True
        End Try
    End Sub

#End Region

#Region "Customer Criteria"

    Private Sub LoadCustomerCriteria()
        Try
            vsCusCrit.AllowAddNew = False
            vsCusCrit.Redraw = False
            vsCusCrit.Rows.Count = CInt(clGlobal.cCriteria.Count) + 1
            Dim row As Integer = 1
            For Each it As clsLibrary.lstItem In clGlobal.cCriteria
                ' Column 1 holds the lstItem object rather than plain text, as in the other list
                ' grids.
                vsCusCrit(row, 1) = it
                row += 1
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsCusCrit.AllowAddNew = True
            vsCusCrit.Redraw = True
        End Try
    End Sub

#End Region

#Region "Advertising"

    Private Sub LoadAdvertising()
        Try
            vsAdvertising.AllowAddNew = False
            vsAdvertising.Redraw = False
            vsAdvertising.Rows.Count = CInt(clGlobal.Advertising.Count) + 1
            Dim row As Integer = 1
            For Each it As clsLibrary.lstItem In clGlobal.Advertising
                vsAdvertising(row, 1) = it
                row += 1
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsAdvertising.AllowAddNew = True
            vsAdvertising.Redraw = True
        End Try
    End Sub

#End Region

#Region "Title"

    Private Sub Loadtitles(ByVal dbconn As ADODB.Connection)
        Try
            vsTitles.Redraw = False
            vsTitles.AllowAddNew = False
            ' Resetting to the header row alone lets AddItem append every title after it.
            vsTitles.Rows.Count = 1
            For Each oTitle As clsLibrary.lstItem In clGlobal.lstTitles
                ' AddItem splits on tabs: column 0 stays empty, column 1 gets the description that
                ' CM.FindDescriptionInItems finds in Languages for the title's ID, and column 2
                ' gets the title's own description.
                vsTitles.AddItem(ChrW(9) & CM.FindDescriptionInItems(Languages, CInt(oTitle.GetID)) & ChrW(9) & oTitle.GetDescription)
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsTitles.AllowAddNew = True
            vsTitles.Redraw = True
        End Try

    End Sub

#End Region

#Region "Document cat"

    Private Sub LoadDocumentCat(ByVal dbconn As ADODB.Connection)
        Dim RstDoc As New Recordset
        Try
            vsDocCategory.Redraw = False
            vsDocCategory.AllowAddNew = False
            ' A static cursor is used so RecordCount holds the real row count, which sizes the
            ' grid before the loop runs.
            RstDoc.Open(" SELECT fldCategoryid,flddescription  from tbldocumentCategory where flddeleted = 0 ORDER BY fldsort;", dbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
            vsDocCategory.Rows.Count = RstDoc.RecordCount + 1
            Dim row As Integer = 1
            Do Until RstDoc.EOF
                vsDocCategory(row, "cat") = RstDoc.Fields("flddescription").Value
                vsDocCategory(row, "id") = RstDoc.Fields("fldcategoryid").Value
                row = row + 1
                RstDoc.MoveNext()
            Loop
            RstDoc.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' The recordset is still open only if an exception came before the Close in the Try
            ' block.
            If RstDoc.State = ObjectStateEnum.adStateOpen Then
                RstDoc.Close()
            End If
            vsDocCategory.AllowAddNew = True
            vsDocCategory.Redraw = True
        End Try
    End Sub

#End Region

#Region "ObjectCriteria"

    Private Sub LoadObjectCriteria(ByVal dbconn As ADODB.Connection)
        Try
            vsObjectCriteria.AllowAddNew = False
            vsObjectCriteria.Redraw = False
            vsObjectCriteria.Rows.Count = clGlobal.oCriteria.Count + 1
            Dim row As Integer = 1

            For Each oC As clsLibrary.lstItem In clGlobal.oCriteria
                vsObjectCriteria(row, 1) = oC
                Dim RstDetail As New Recordset
                ' One query runs per criterion, fetching its language texts and flags from
                ' tblobjectlinkeddetail by the item's ID.
                RstDetail.Open(" SELECT fldnl,fldfr,flden,fldde,flddk,fldinternet,flddefault from tblobjectlinkeddetail where fldlinkedid = " & oC.GetID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' A criterion with no detail row keeps its language and flag cells empty.
                If Not RstDetail.EOF Then
                    vsObjectCriteria(row, "fldnl") = RstDetail.Fields("fldnl").Value
                    vsObjectCriteria(row, "fldfr") = RstDetail.Fields("fldfr").Value
                    vsObjectCriteria(row, "flden") = RstDetail.Fields("flden").Value
                    vsObjectCriteria(row, "fldde") = RstDetail.Fields("fldde").Value
                    vsObjectCriteria(row, "flddk") = RstDetail.Fields("flddk").Value
                    vsObjectCriteria(row, "fldinternet") = RstDetail.Fields("fldinternet").Value
                    vsObjectCriteria(row, "flddefault") = RstDetail.Fields("flddefault").Value
                End If
                RstDetail.Close()

                row = row + 1
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsObjectCriteria.AllowAddNew = True
            vsObjectCriteria.Redraw = True
        End Try

    End Sub

    Private Sub SaveObjectCriteria(ByVal dbconn As ADODB.Connection)

        Try
            vsObjectCriteria.AllowAddNew = False
            ' Row i is both the grid position and the value saved as fldsort, so the display order
            ' becomes the stored order.
            For i As Integer = 1 To vsObjectCriteria.Rows.Count - 1
                Dim delete As Byte = 0

                ' A hidden row counts as deleted; rows are hidden instead of removed so that the
                ' deletion can still be saved here.
                If vsObjectCriteria.Rows(i).Visible = False Then
                    delete = 1
                End If
                Dim X As Object = vsObjectCriteria(i, 1)
                ' A row loaded from clGlobal.oCriteria or saved before carries an lstItem in
                ' column 1 and is updated. A row typed in by the user has no lstItem there and
                ' takes the INSERT branch.
                If TypeOf X Is clsLibrary.lstItem Then
                    Dim internetFlag As Integer = CInt(vsObjectCriteria(i, "fldinternet"))
                    Dim defaultFlag As Integer = CInt(vsObjectCriteria(i, "flddefault"))
                    ' A checked boolean cell converts to -1 through CInt(True), so it is stored as
                    ' 1, and unchecked stays 0.
                    If internetFlag = -1 Then
                        internetFlag = 1
                    End If
                    If defaultFlag = -1 Then
                        defaultFlag = 1
                    End If
                    Dim strsql As String = " update tblobjectlinkeddetail set fldsort = ?, " &
                                                "                                  fldtext = ?," &
                                                "                                  fldnl = ?," &
                                                "                                  fldfr = ?," &
                                                "                                  flden = ?," &
                                                "                                  fldde = ?," &
                                                "                                  flddk = ?," &
                                                "                                  fldinternet = ?, " &
                                                "                                  flddefault = ?, " &
                                                "                                  flddeleted = ? " &
                                                " WHERE fldlinkedid = ?;"

                    ExecuteWithParameters(dbconn, strsql, i,
                                          CType(X, clsLibrary.lstItem).GetDescription,
                                          CStr(vsObjectCriteria(i, "fldnl")),
                                          CStr(vsObjectCriteria(i, "fldfr")),
                                          CStr(vsObjectCriteria(i, "flden")),
                                          CStr(vsObjectCriteria(i, "fldde")),
                                          CStr(vsObjectCriteria(i, "flddk")),
                                          internetFlag, defaultFlag, CInt(delete),
                                          CType(X, clsLibrary.lstItem).GetID)
                    ' A deleted criterion is flagged in its detail row, its links are removed from
                    ' tblobjectlinked, and it is dropped from the global list. Only the first list
                    ' entry with a matching ID is removed, because of Exit For.
                    If delete = 1 Then
                        ExecuteWithParameters(dbconn, "DELETE FROM tblobjectlinked WHERE fldlinkedid = ?;", CType(X, clsLibrary.lstItem).GetID)

                        For I2 As Integer = 0 To clGlobal.oCriteria.Count - 1
                            If clGlobal.oCriteria(I2).GetID = CType(X, clsLibrary.lstItem).GetID Then
                                clGlobal.oCriteria.RemoveAt(I2)
                                Exit For
                            End If
                        Next

                    End If
                Else
                    ' Prefixing "" turns an empty cell into an empty string instead of Nothing.
                    Dim oDescription As String = "" & vsObjectCriteria(i, "fldmethod")
                    Dim onl As String = "" & vsObjectCriteria(i, "fldnl")
                    Dim ofr As String = "" & vsObjectCriteria(i, "fldfr")
                    Dim oen As String = "" & vsObjectCriteria(i, "flden")
                    Dim oDe As String = "" & vsObjectCriteria(i, "fldde")
                    Dim odk As String = "" & vsObjectCriteria(i, "flddk")
                    Dim intenet As Integer = CInt(vsObjectCriteria(i, "fldinternet"))
                    Dim ddefault As Integer = CInt(vsObjectCriteria(i, "flddefault"))
                    If intenet = -1 Then
                        intenet = 1
                    End If
                    If ddefault = -1 Then
                        ddefault = 1
                    End If
                    ' The fldlinkedid value 0 is written so that the database can assign the key,
                    ' which GetInsertID then reads back on the same connection.
                    Dim strsql As String = " INSERT INTO tblobjectlinkeddetail (fldlinkedid,fldtext,fldnl,fldfr,flden,fldde,flddk,fldinternet,flddefault,fldsort,flddeleted)" &
                    "values (0,?,?,?,?,?,?,?,?,?,?);"
                    ExecuteWithParameters(dbconn, strsql, oDescription, onl, ofr, oen, oDe, odk, intenet, ddefault, i, CInt(delete))

                    Dim nId As Long = mysql.GetInsertID(dbconn, "")
                    ' The new ID goes back into column 1 as an lstItem, so the next save updates
                    ' this row instead of inserting it a second time.
                    vsObjectCriteria(i, 1) = New clsLibrary.lstItem(CStr(nId), CStr(vsObjectCriteria(i, "fldmethod")), "", 0)
                    ' The new item is added to the global list, which keeps clGlobal.oCriteria in
                    ' step with the grid.
                    clGlobal.oCriteria.Add(vsObjectCriteria(i, 1))
                End If

            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsObjectCriteria.AllowAddNew = True
        End Try
    End Sub

#End Region

#Region "Document category"

    Private Sub SaveDocumentCat(ByVal dbconn As ADODB.Connection)
        Try
            vsDocCategory.AllowAddNew = False


            For i As Integer = 1 To vsDocCategory.Rows.Count - 1
                Dim delete As Byte = 0

                If vsDocCategory.Rows(i).Visible = False Then
                    delete = 1
                End If
                ' Rows added through the grid have no id, and the empty cell converts to 0, which
                ' selects the INSERT branch.
                Dim nID As Long = vsDocCategory(i, "id")
                If nID = 0 Then

                    Dim strsql As String = " INSERT INTO tbldocumentcategory (fldcategoryid,flddescription,fldsort,flddeleted)" &
                   "values(0,?,?,?);"

                    ' For example, a new category in row 3 is inserted with fldsort 3 and
                    ' flddeleted 0, or with flddeleted 1 if the row was hidden before saving.
                    ExecuteWithParameters(dbconn, strsql, CStr(vsDocCategory(i, "cat")), i, CInt(delete))
                    nID = mysql.GetInsertID(dbconn, "")
                    ' Writing the generated ID back makes later saves of this row take the UPDATE
                    ' branch.
                    vsDocCategory(i, "id") = nID
                Else
                    Dim strsql As String = " update tbldocumentcategory set fldsort = ?,fldDescription = ?,flddeleted = ? WHERE fldcategoryid = ?;"
                    ExecuteWithParameters(dbconn, strsql, i, CStr(vsDocCategory(i, "cat")), CInt(delete), nID)

                End If


            Next

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vsDocCategory.AllowAddNew = True
        End Try

    End Sub

    ''' <summary>
    ''' Sends a parameterised statement in which each value fills the next ? marker in order, so the
    ''' order of the arguments must match the SQL text.
    ''' </summary>
    Private Sub ExecuteWithParameters(ByVal dbconn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbconn
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each v As Object In values
            ' Strings and Nothing are sent as Unicode text; Nothing becomes an empty string.
            If v Is Nothing OrElse TypeOf v Is String Then
                Dim s As String = If(CStr(v), "")
                ' The size is at least 1, so an empty string still gets a positive declared
                ' length.
                cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
            ElseIf TypeOf v Is Long Then
                cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adBigInt, ParameterDirectionEnum.adParamInput, 8, v))
            Else
                ' Every other value, including the Integer row index and the Byte delete flag
                ' passed through CInt, becomes a 32-bit integer after CInt.
                cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, CInt(v)))
            End If
        Next
        cmd.Execute()
    End Sub

#End Region

End Class
