' Holds the editor form's lifecycle and file menu. The constructor attaches the bars to the text
' control, and Load fills the font list and then either creates a new document or opens the file
' named on the command line. Menu handlers and FormClosing route each action by eType: Normal and
' Simple go through FileHandler1, while Setup and Merge use FileSave, FileNew and FileOpen with a
' database connection. Each of those connections is opened just for that call and closed in a
' Finally block. Closing asks about unsaved work when FileHandler1.DocumentDirty or blnDirty is
' set.
Imports System.IO
Imports JalveRix

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Members"
    Private mysql As New clMySQL
    ''' <summary>
    ''' Decides which save path FormClosing and SaveAs take. It stays Normal unless SetType is
    ''' called.
    ''' </summary>
    Private eType As Enums.EditorType = Enums.EditorType.Normal
    Private nextTable As Byte = 10
    Private cCustomerid1 As Long = 0
    Private cCustomerId2 As Long = 0
    Private cReservationID1 As Long = 0
    Private cReservationID2 As Long = 0
    Private cInvoiceid As Long = 0
    Private cLanguage As Languages = 0
    Private cSheetid As Long = 0
    Public blnDirty As Boolean = False
    Private CM As New clCommon
    Private blnChangefont As Boolean = False
    Private c_documentname As String = ""
    Private FileHandler1 As New FileHandler
    Private m_LoadFileOnCreate As Boolean = False
#End Region

#Region "Controls"
    Private WithEvents statusBar1 As TXTextControl.StatusBar
    Private WithEvents rulerBar2 As TXTextControl.RulerBar
    Private WithEvents rulerBar1 As TXTextControl.RulerBar
    Private WithEvents buttonBar1 As TXTextControl.ButtonBar
    Public WithEvents textControl1 As TXTextControl.TextControl
    Public WithEvents mnuEditorFile_New As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile_Open As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents toolStripButton1 As System.Windows.Forms.ToolStripButton
    Public WithEvents toolStripButton2 As System.Windows.Forms.ToolStripButton
#End Region

    Public Sub SetType(ByVal ltype As Byte)
        ' The Byte is converted to the enum as given, with no range check.
        eType = ltype
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, because the bar controls do not exist before it runs.
        textControl1.ButtonBar = buttonBar1
        textControl1.RulerBar = rulerBar1
        textControl1.VerticalRulerBar = rulerBar2
        textControl1.StatusBar = statusBar1
    End Sub

#Region "Events"

    Private Sub frmMain_FormClosing1(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If FileHandler1.DocumentDirty Then
                ' FileHandler1's dirty flag is checked first, so blnDirty is only consulted when
                ' the handler reports no changes.
                Dim answer As DialogResult = MessageBox.Show(IIf(_ML, _TL(612), "Bewaar wijzigen naar") & " " & Me.Text & "?", IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNoCancel)
                If answer = System.Windows.Forms.DialogResult.Yes Then
                    If eType = Enums.EditorType.Normal Or eType = Enums.EditorType.Simple Then
                        FileHandler1.FileSave()
                        ' An empty file name after FileSave means nothing was written, so the
                        ' close is cancelled and the text is kept.
                        If FileHandler1.DocumentFileName = "" Then e.Cancel = True
                    ElseIf eType = Enums.EditorType.Setup Or eType = Enums.EditorType.Merge Then
                        Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
                        Try
                            FileSave(c)
                        Finally
                            mysql.Close(c)
                        End Try
                    End If
                ElseIf answer = System.Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            ElseIf blnDirty Then
                ' A No answer here, or in the block above, lets the form close without saving.
                Dim answer As DialogResult = MessageBox.Show("wijzigingen bewaren?", "Waarschuwing", MessageBoxButtons.YesNoCancel)
                If answer = System.Windows.Forms.DialogResult.Yes Then
                    ' The document is saved and the form then closes after a Yes answer here.
                    Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
                    Try
                        FileSave(c)
                    Finally
                        mysql.Close(c)
                    End Try
                ElseIf answer = System.Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            ' An error is reported and closing is cancelled so the unsaved document is kept.
            e.Cancel = True
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

#End Region

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' VIRTUAL hides these two menu items before translation and document loading begin.
            If VIRTUAL Then
                mnuFile_PrintPreview.Visible = False
                mnuInsert_File.Visible = False
            End If
            Translate()
            ' The command line names a document only when the editor is the program started; inside
            ' another program (017's server;db;uid;pwd) it is that program's own argument.
            Dim cmda As String = IIf(Reflection.Assembly.GetEntryAssembly() Is GetType(frmMain).Assembly, Command(), "")

            Dim installedFontCollection As New System.Drawing.Text.InstalledFontCollection()
            ' Get the array of FontFamily objects.
            Dim fontFamilies() As FontFamily = installedFontCollection.Families
            ' Arial becomes the selected font when it is installed. Otherwise SelectedIndex keeps
            ' its default value.
            For Each ff As FontFamily In fontFamilies
                cbfont.Items.Add(ff.Name)
                If ff.Name = "Arial" Then cbfont.SelectedIndex = cbfont.Items.Count - 1
            Next ff

            ' The handler is given the text control before anything is opened, and its dirty flag
            ' is reset so that loading is not counted as a user change.
            FileHandler1.TextControl = textControl1
            FileHandler1.DocumentDirty = False

            ' If there is no command-line file, a new document is created. m_LoadFileOnCreate can
            ' still be true if the LoadFileOnCreate property was set earlier, and then FileOpen
            ' runs with the handler's current file name.
            If cmda = "" Then
                Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    FileNew(c)
                Finally
                    mysql.Close(c)
                End Try
            Else
                ' Replace strips every quote, not just the outer ones. For example, "C:\a b.tx"
                ' becomes C:\a b.tx, and the EndsWith check then finds nothing left to remove.
                If cmda.StartsWith("""") Then cmda = cmda.Replace("""", "")
                If cmda.EndsWith("""") Then cmda = cmda.Replace("""", "")
                m_LoadFileOnCreate = True
                FileHandler1.DocumentFileName = cmda
            End If

            If m_LoadFileOnCreate Then
                ' load a file in the container
                If FileHandler1.FileOpen() = False Then Return
                If FileHandler1.DocumentFileName <> "" Then
                    Me.Text = FileHandler1.DocumentFileName
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)

        End Try

    End Sub

#Region "Properties"
    Public ReadOnly Property CanCopy() As Boolean
        Get
            ' These read-only properties report the text control's current state, for example so a
            ' caller can enable Copy, Paste, Undo and Redo.
            Return textControl1.CanCopy
        End Get
    End Property

    Public ReadOnly Property CanPaste() As Boolean
        Get
            Return textControl1.CanPaste
        End Get
    End Property
    Public ReadOnly Property CanUndo() As Boolean
        Get
            Return textControl1.CanUndo
        End Get
    End Property
    Public ReadOnly Property CanRedo() As Boolean
        Get
            Return textControl1.CanRedo
        End Get
    End Property
    ''' <summary>
    ''' This only has an effect when set before the Load event, which is the only place the flag is
    ''' read.
    ''' </summary>
    Public WriteOnly Property LoadFileOnCreate() As Boolean
        Set(ByVal value As Boolean)
            m_LoadFileOnCreate = value
        End Set
    End Property

#End Region

#Region "File menu"

    Private Sub mnuFile_Open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Open.Click
        Try
            ' Open, New and Save each open their own connection and close it in Finally. This
            ' happens even when the file routine throws, before the error handler reports the
            ' exception.
            Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                FileOpen(c)
            Finally
                mysql.Close(c)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnuFile_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditorFile_New.Click
        Try
            Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                FileNew(c)
            Finally
                mysql.Close(c)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnuFile_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Save.Click
        Try
            Dim c As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                FileSave(c)
            Finally
                mysql.Close(c)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnuFile_SaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_SaveAs.Click
        Dim c As ADODB.Connection
        Dim previousDocument As Local.Document
        Try
            Select Case eType
                Case Enums.EditorType.Normal
                    ' In Normal mode the handler's Save As sets the title only when a file name
                    ' resulted, so a cancelled dialog leaves the title as it was.
                    FileHandler1.FileSaveAs()
                    If FileHandler1.DocumentFileName <> "" Then Me.Text = FileHandler1.DocumentFileName
                Case Enums.EditorType.Setup
                    ' Currentdocument is cleared before FileSave and restored only if FileSave
                    ' left it Nothing. A save that assigns a document keeps the new one, while one
                    ' that assigns none falls back to the previous document.
                    previousDocument = Currentdocument
                    Currentdocument = Nothing
                    c = mysql.open("", "", "", "", True)
                    Try
                        FileSave(c)
                    Finally
                        mysql.Close(c)
                    End Try
                    If Currentdocument Is Nothing Then Currentdocument = previousDocument
                ' Merge is matched by its own empty case, so it does nothing. Only MergeAll shows
                ' the message, and Simple matches no case at all.
                Case Enums.EditorType.Merge
                Case Enums.EditorType.MergeAll
                    MsgBox(IIf(_ML, _TL(613), "Document kan niet bewaard worden!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
            End Select
        Catch ex As Exception
            ' The exception is shown to the user in a message box and then also passed to the
            ' error handler.
            MessageBox.Show(ex.Message, "TX Text Control Words")
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnuFile_Export_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_Export.Click
        Try
            ' Export errors are only shown in a message box and never reach the error handler.
            FileHandler1.Export()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TX Text Control Words")
        End Try
    End Sub

    Private Sub mnuFile_PageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile_PageSetup.Click
        ' Opens the text control's built-in section format dialog.
        textControl1.SectionFormatDialog(0)
    End Sub

#End Region

End Class
