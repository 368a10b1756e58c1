' Shared helpers for database lookups, grid export, settings storage, logging and list picking,
' several of which branch on the VIRTUAL flag. When VIRTUAL is set, settings go to text files
' under GlobalDir instead of the Windows registry, and exports and uploads go through a tmpfiles
' folder under PRESYSFOLDER and Database that is emptied first. Otherwise native dialogs and the
' registry are used. SQL is built by string concatenation, with SQLString escaping text values.
' Failures are either swallowed or passed to the shared mysql error handler, so callers mostly get
' a default value rather than an exception.
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports TXTextControl

Partial Public Class clCommon
    ''' <summary>
    ''' Instance used only for its Errorhandler, which reports failures from the methods below.
    ''' </summary>
    Dim mysql As New clMySQL

    Public Function GetDownloadDir() As String
        Return IO.Path.Combine(clGlobal.PRESYSFOLDER, clGlobal.Database, "download")
    End Function
    ''' <summary>
    ''' Returns the key count for one customer. COUNT always yields a row, so 0 is returned only
    ''' when there are no keys or the query throws, since the catch swallows the error.
    ''' </summary>
    Public Function get_qty_keys(ByVal dbconn As ADODB.Connection, ByVal lcustomerid As Long) As Integer
        get_qty_keys = 0
        Dim rsKeys As ADODB.Recordset
        Try
            rsKeys = dbconn.Execute("select count(fldkey) as qty from tblkeys where fldcusomerid = " & lcustomerid & ";")
            If Not rsKeys.EOF Then
                get_qty_keys = rsKeys.Fields("qty").Value
            End If
            rsKeys.Close()
            rsKeys = Nothing
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' The sender is late-bound and must expose SaveExcel taking a file name, a title and
    ''' FileFlags; only visible rows and columns are written.
    ''' </summary>
    Public Sub ExportExcel(ByVal sender As Object, Optional ByVal title As String = "")
        If Not VIRTUAL Then
            Try
                Dim SaveDialog As SaveFileDialog = New SaveFileDialog()
                SaveDialog.Filter = "*.xls|*.xls"
                If SaveDialog.ShowDialog() = DialogResult.OK Then
                    Application.DoEvents()
                    sender.SaveExcel(SaveDialog.FileName, title, FileFlags.VisibleOnly)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Else
            ' Virtual mode has no save dialog: the tmpfiles folder is created if needed, emptied,
            ' and the export is written there under a timestamp-plus-title name. Errors in this
            ' branch are silently ignored.
            Try
                Application.DoEvents()
                If Not My.Computer.FileSystem.DirectoryExists(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles") Then
                    My.Computer.FileSystem.CreateDirectory(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
                End If
                For Each cfile In My.Computer.FileSystem.GetFiles(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
                    My.Computer.FileSystem.DeleteFile(cfile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next
                Dim newfile As String = Format(Now, "yyyyMMddhhmmss") & title & ".xls"
                newfile = clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles\" & newfile
                sender.SaveExcel(newfile, title, FileFlags.VisibleOnly)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sends a stock update over HTTP, but only when the ST3 entries 227 and 228 are both
    ''' non-empty. It then logs the request URL and the response to tblcomcampingcare.
    ''' </summary>
    Public Sub CampingCareUpdate(ByVal dbconn As ADODB.Connection, Optional ByVal resid As Integer = 0, Optional ByVal tariffid As Integer = 0)
        Try
            If ST3(228) <> "" And ST3(227) <> "" Then
                Dim lString As String
                Dim lCurl As Chilkat.Http = New Chilkat.Http()
                Dim success As Boolean = False
                success = lCurl.UnlockComponent("CHILKAT_UNLOCK_CODE_PLACEHOLDER")
                If success = True Then
                    Dim res As String
                    ' The uuid comes from ST3(247); resid and tariffid are appended only when
                    ' positive, so calling with the defaults sends the uuid alone.
                    lString = "https://webhook.example/webhook/cc_update.php?uuid=" & ST3(247)
                    If resid > 0 Then
                        lString &= "&resid=" & resid
                    End If
                    If tariffid > 0 Then
                        lString &= "&tariffid=" & tariffid
                    End If
                    res = lCurl.QuickGetStr(lString)
                    ' The stored URL and response are escaped through SQLString, and a Nothing
                    ' response is stored as an empty string. The tariffid value goes into the
                    ' fldcustomerid column.
                    lString = "insert into tblcomcampingcare (fldid,flddatetime,flddata,fldtype,fldreservationid,fldcustomerid,fldresult)values(0,now(),'" & SQLString(lString) & "','stock_update'," & resid & "," & tariffid & ",'" & SQLString(If(res, "")) & "');"
                    dbconn.Execute(lString)
                Else
                    MsgBox("Chilkat error", MsgBoxStyle.Critical, "Warning")
                    mysql.Errorhandler("Camping Care Chilkat error", "resid=" & resid & " tariffid =" & tariffid, True)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "resid=" & resid & " tariffid =" & tariffid)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the given default when nothing is stored. In virtual mode the value is the whole
    ''' text of GlobalDir\register\Section\key.txt, the same file SaveRegister writes.
    ''' </summary>
    Public Function GetRegister(ByVal Section As String, ByVal key As String, Optional ByVal Value As String = "") As String
        GetRegister = Value
        If Not VIRTUAL Then
            GetRegister = GetSetting(My.Application.Info.ProductName, Section, key, Value)
        Else
            Dim lFilepath As String = GlobalDir & "\register\" & Section & "\" & key & ".txt"
            If My.Computer.FileSystem.FileExists(lFilepath) Then
                GetRegister = File.ReadAllText(lFilepath)
            End If
        End If
    End Function
    ''' <summary>
    ''' Mirror of GetRegister. In virtual mode the section folder is created on demand and the value
    ''' overwrites key.txt. Write errors are discarded, so a failed save only shows up as the old
    ''' value on the next read.
    ''' </summary>
    Public Sub SaveRegister(ByVal Section As String, ByVal key As String, ByVal Value As String)
        If Not VIRTUAL Then
            SaveSetting(My.Application.Info.ProductName, Section, key, Value)
        Else
            Try
                Dim lsect As String = GlobalDir & "\register\" & Section
                If Not My.Computer.FileSystem.DirectoryExists(lsect) Then
                    My.Computer.FileSystem.CreateDirectory(lsect)
                End If
                Dim lFilepath As String = GlobalDir & "\register\" & Section & "\" & key & ".txt"
                File.WriteAllText(lFilepath, Value)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Empties tmpfiles, lets the virtual UI upload into it, then returns the path of the last file
    ''' listed there. It returns an empty string if nothing arrived. Errors during folder setup or
    ''' cleanup are shown in a message box but do not stop the upload.
    ''' </summary>
    Public Function VirtualUpload() As String
        VirtualUpload = ""
        Try
            If Not My.Computer.FileSystem.DirectoryExists(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles") Then
                My.Computer.FileSystem.CreateDirectory(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Waarschuwing")
        End Try
        Try
            For Each cfile In My.Computer.FileSystem.GetFiles(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
                My.Computer.FileSystem.DeleteFile(cfile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Virutal Upload", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Clearing the folder first means any file found afterwards came from this upload.
        clGlobal.Mainform.mVirtualUI.UploadFile(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
        For Each cfile In My.Computer.FileSystem.GetFiles(clGlobal.PRESYSFOLDER & clGlobal.Database & "\tmpfiles")
            VirtualUpload = cfile
        Next
    End Function
    ''' <summary>
    ''' Only acts in virtual mode with a non-empty list. It suppresses the native dropdown and shows
    ''' frmCombo as a modal list with the current selection preselected.
    ''' </summary>
    Public Sub GetCombo(ByVal lcombo As Object, Optional ByVal X As Long = 0, Optional ByVal Y As Long = 0)
        If VIRTUAL And lcombo.items.count > 0 Then
            lcombo.DroppedDown = False
            Dim lfrmCombo As New frmCombo
            lfrmCombo.lstCombo.Items.Clear()
            For I As Integer = 0 To lcombo.Items.Count - 1
                lfrmCombo.lstCombo.Items.Add(lcombo.Items.Item(I))
                If I = lcombo.SelectedIndex Then
                    lfrmCombo.lstCombo.SelectedIndex = I
                End If
            Next
            If lfrmCombo.ShowDialog = DialogResult.OK Then
                lcombo.SelectedItem = lfrmCombo.lstCombo.SelectedItem
                ' After OK, the combo is remembered on the main form and its close timer is
                ' started, presumably to finish closing the dropdown once the dialog is gone.
                ' Focus returns to the main form whether or not OK was pressed.
                clGlobal.Mainform.currentcombo = lcombo
                Mainform.tmrclosecombo.enabled = True
            End If
            Mainform.focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Appends one timestamped line per call to a daily yyyyMMdd.log under PRESYSFOLDER\log, or to
    ''' lfile when one is given. The log folders are still created in that case. Any I/O error is
    ''' swallowed so logging never interrupts the caller.
    ''' </summary>
    Public Sub WriteLog(ByVal log As String, Optional ByVal lfile As String = "")
        Try
            Dim lTextwriter As System.IO.StreamWriter
            Dim llog As String = clGlobal.PRESYSFOLDER
            Dim lFilelog As String
            If Not My.Computer.FileSystem.DirectoryExists(llog) Then
                My.Computer.FileSystem.CreateDirectory(llog)
            End If
            llog = IO.Path.Combine(llog, "log")
            If Not My.Computer.FileSystem.DirectoryExists(llog) Then
                My.Computer.FileSystem.CreateDirectory(llog)
            End If

            lFilelog = IO.Path.Combine(llog, Format(Date.Now, "yyyyMMdd") & ".log")
            If lfile.Length > 0 Then
                lFilelog = lfile
            End If
            lTextwriter = My.Computer.FileSystem.OpenTextFileWriter(lFilelog, True)
            lTextwriter.WriteLine(Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & " : " & log)
            lTextwriter.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same picker as GetCombo but without the virtual check, and it does not touch the combo. It
    ''' returns the chosen item, or Nothing when the list is empty or the dialog is cancelled.
    ''' </summary>
    Public Function SelectFromList(ByVal lcombo As Object) As Object
        Dim SelectedItem As Object = Nothing

        Dim lfrmCombo As New frmCombo
        lfrmCombo.lstCombo.Items.Clear()
        For I As Integer = 0 To lcombo.Items.Count - 1
            lfrmCombo.lstCombo.Items.Add(lcombo.Items.Item(I))
            If I = lcombo.SelectedIndex Then
                lfrmCombo.lstCombo.SelectedIndex = I
            End If
        Next
        If lfrmCombo.lstCombo.Items.Count > 0 Then
            If lfrmCombo.ShowDialog = DialogResult.OK Then
                SelectedItem = lfrmCombo.lstCombo.SelectedItem
            End If
        End If
        Return SelectedItem
    End Function
    ''' <summary>
    ''' Builds one "qty description" line per reservation item in fldsequence order, joined with
    ''' line feeds, for example "2 Bike" and "1 Helmet" become "2 Bike\n1 Helmet". On error the text
    ''' built so far is returned and passed to the error handler.
    ''' </summary>
    Public Function GetRentingProducts(ByVal dbconn As ADODB.Connection, ByVal reservationid As Long) As String
        Dim SQL As String
        Dim rsList As ADODB.Recordset
        GetRentingProducts = ""
        Try
            SQL = "select fldqty,(select flddescription from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid)as product from tblreservationitems where tblreservationitems.fldreservationid = " & reservationid & " order by fldsequence;"
            rsList = New ADODB.Recordset
            rsList.Open(SQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rsList.EOF
                If GetRentingProducts.Length > 0 Then
                    GetRentingProducts &= vbLf
                End If
                GetRentingProducts += rsList.Fields("fldqty").Value & " " & rsList.Fields("product").Value
                rsList.MoveNext()
            End While
            rsList.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, GetRentingProducts)
        End Try

    End Function
    ''' <summary>
    ''' Swaps the low and high bytes of a color Long to get HTML order. For 255, Hex gives "FF",
    ''' padded to "0000FF", then rearranged to "FF" + "00" + "00", giving "#FF0000". Digits above
    ''' six hex places are dropped by Right(…, 6).
    ''' </summary>
    Public Function ColorToHTML(ByVal color As Long) As String
        Dim HTMLcolor As String = Microsoft.VisualBasic.Right("00000" & Hex(color), 6)
        ColorToHTML = "#" & Microsoft.VisualBasic.Right(HTMLcolor, 2) + Mid(HTMLcolor, 3, 2) + Microsoft.VisualBasic.Left(HTMLcolor, 2)
    End Function
    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped, so the backslash added before a quote is
    ''' not doubled again. For example, O'Brien becomes O\'Brien.
    ''' </summary>
    Public Function SQLString(ByVal lText As String) As String
        SQLString = lText.Replace("\", "\\")
        SQLString = SQLString.Replace("'", "\'")
    End Function
    Public Function ByteTostring(ByVal lBytes As Byte()) As String
        Dim asciienc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        ByteTostring = asciienc.GetString(lBytes)
    End Function
    ''' <summary>
    ''' Decodes the bytes as ASCII text and relies on implicit conversion to Long. The bytes "42"
    ''' give 42, while non-numeric text raises a conversion error to the caller.
    ''' </summary>
    Public Function byteToInteger(ByVal lBytes As Byte()) As Long
        Dim lString As String
        Dim mystr As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        lString = mystr.GetString(lBytes)
        byteToInteger = lString
    End Function
    ''' <summary>
    ''' Linear search of lstTitles for the first entry whose ID matches the language. It returns an
    ''' empty string when none matches.
    ''' </summary>
    Public Function getDefaultTitle(ByVal lLanguage As Languages) As String
        getDefaultTitle = ""
        Try
            For Each clstitle As clsLibrary.lstItem In lstTitles
                If clstitle.GetID = lLanguage Then
                    getDefaultTitle = clstitle.GetDescription
                    Exit For
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function
    ''' <summary>
    ''' Next free item sequence for a reservation: MAX + 1, so a maximum of 3 gives 4. MAX is NULL
    ''' when the reservation has no products, and then 1 is returned. If the query fails, the
    ''' initial value 1 is returned as well.
    ''' </summary>
    Private Function getLastSequence(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long) As Long
        Dim lSequence As Integer
        Dim lSQL As String = ""
        lSequence = 1
        Try
            Dim rsSequence As New ADODB.Recordset
            lSQL = " SELECT MAX(fldSequence) as lastSequence FROM tblreservationproducts WHERE fldReservationid = " & lReservationid & ";"
            rsSequence.Open(lSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not IsDBNull(rsSequence.Fields("lastsequence").Value) Then
                lSequence = rsSequence.Fields("lastsequence").Value + 1
            End If
            rsSequence.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, lSQL)
        End Try
        Return lSequence
    End Function
End Class
