Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The members of 017's frmMain that the set-up screens reach late-bound.</summary>
Public Class MainHost
    Inherits Form
    Public toolstrip As New ToolStrip
    Public pbmain As New ToolStripProgressBar
    Public pbcaption As New ToolStripLabel
    Public lblstatus As New ToolStripLabel
    Public tmrtoolstrip As New Timer
    Public activetoolstrip As Object
    Public Sub New()
        IsMdiContainer = True
        Size = New Size(1280, 1000)
        toolstrip.Items.AddRange({pbmain, pbcaption, lblstatus})
        Controls.Add(toolstrip)
    End Sub
End Class

''' <summary>Starts JalveRix on the test database and opens the screens as 017's menus do. Rows a
''' test adds carry the mark EvleTest.</summary>
Public Module Host
    Private started As Boolean
    Public Main As MainHost
    Public Files As String
    ''' <summary>Error boxes (JalveRix's Errorhandler, title "Fout!") would wait for a click: a
    ''' timer closes each and keeps its text here.</summary>
    Public Errors As New List(Of String)

    Public Function Exec(sql As String) As Long
        Dim m As New clMySQL
        Dim cn = m.open()
        cn.Execute(sql)
        Dim id = m.GetInsertID(cn)
        cn.Close()
        Return id
    End Function

    Public Function Scalar(sql As String) As Object
        Dim cn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, cn)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        cn.Close()
        Return v
    End Function

    Public Sub Start()
        If started Then Return
        clGlobal.Server = "127.0.0.1" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        clGlobal.Database = If(Environment.GetEnvironmentVariable("EVLEVAN_DB"), "velsarix")
        ' File dialogs open in the working folder; a small one of its own keeps them quick. Mono's
        ' dialog makes thumbnails of the pictures in it, so the pictures of earlier runs go first.
        Files = IO.Path.Combine(IO.Path.GetTempPath(), "evlevan-tests")
        If IO.Directory.Exists(Files) Then IO.Directory.Delete(Files, True)
        IO.Directory.CreateDirectory(Files)
        IO.Directory.SetCurrentDirectory(Files)
        LoadSettings()
        Main = New MainHost
        clGlobal.Mainform = Main
        Main.Show()
        Dim watch As New Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Text = "Fout!").ToList()
                                       Errors.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(f)))
                                       f.Close()
                                   Next
                               End Sub
        watch.Start()
        started = True
    End Sub

    ''' <summary>Reads the settings as the program does at start-up. Setting 191 is cleared first:
    ''' JalveRix's reservation check counts this as a first start (a later one ends the program).</summary>
    Public Sub LoadSettings()
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim cn = New clMySQL().open()
        Dialogs.Boxes(Sub() Call New clSetup().LoadSettings(cn, True, False))
        cn.Close()
    End Sub

    ''' <summary>Gives invoice layout tpl every value 0-78 it lacks: a plain A4 layout with six
    ''' columns in DejaVu Sans and the detail box under the fields.</summary>
    Public Sub CompleteTemplate(tpl As Integer, name As String)
        Dim t As New Dictionary(Of Integer, String) From {{0, name}, {1, "794"}, {2, "1123"}, {3, "False"}, {4, "0"}, {5, "1"}, {12, "900"}, {13, "3000"}, {14, "900"}, {15, "1200"}, {16, "1200"}, {17, "600"},
            {18, "300"}, {19, "3000"}, {20, "DejaVu Sans"}, {21, "9"}, {22, "0"}, {69, "True"}, {70, "0"}, {71, "True"}, {72, "7800"}, {73, "4500"}, {74, "0"}, {75, "0"}, {76, "True"}, {77, "False"}, {78, "False"}}
        For i = 6 To 11 : t(i) = "Kolom " & i : Next
        For i = 23 To 26 : t(i) = "False" : Next
        For c = 0 To 5
            For k = 0 To 6 : t(27 + c * 7 + k) = {"DejaVu Sans", "9", "0", "False", "False", "False", "False"}(k) : Next
        Next
        Exec("insert ignore into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue) values " & String.Join(",", t.Select(Function(kv) "(" & kv.Key & "," & tpl & ",0,'" & kv.Value & "')")))
    End Sub

    ''' <summary>Opens a screen as an MDI child of the main window, as 017's menu does.</summary>
    Public Function Open(Of T As Form)(f As T) As T
        Start()
        f.MdiParent = Main
        Errors.Clear()
        f.Show()
        Application.DoEvents()
        Assert.Empty(Errors)
        Return f
    End Function
End Module

''' <summary>Answers the modal dialogs (MsgBox, pickers, file dialogs) a call opens, in order: a
''' timer on the test thread runs inside each dialog's message loop.</summary>
Public Module Ui
    Public Function Answer(ParamArray answers As Action(Of Form)()) As Queue(Of Action(Of Form))
        Dim q As New Queue(Of Action(Of Form))(answers)
        Dim seen As New HashSet(Of Form)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not seen.Contains(x))
                                If f Is Nothing Then Return
                                seen.Add(f)
                                q.Dequeue()(f)
                                If q.Count = 0 Then tm.Stop()
                            End Sub
        tm.Start()
        Return q
    End Function

    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) All(f).OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    Public Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ' Clicks a button or tool-strip item even when its tab page is not the one shown.
    Public Sub Press(b As Object)
        b.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(b, {EventArgs.Empty})
    End Sub

    ' Types text into a grid cell the way a user does: the grid's own editor, then AfterEdit.
    Public Sub Edit(grid As C1.Win.C1FlexGrid.C1FlexGrid, row As Integer, col As Object, text As String)
        Dim t = GetType(C1.Win.C1FlexGrid.C1FlexGrid)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim c As Integer = If(TypeOf col Is String, grid.Cols(CStr(col)).Index, CInt(col))
        If Not CBool(t.GetMethod("StartEditing", flags).Invoke(grid, {row, c, text})) Then Throw New InvalidOperationException("not editable")
        t.GetMethod("FinishEditing", flags).Invoke(grid, {False})
    End Sub

    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function
End Module

Public Module Dialogs
    ''' <summary>Runs act on the shown form whose type is called name, retrying until act returns
    ''' True (a picker that fills itself on a timer).</summary>
    Public Sub WhenShown(name As String, act As Func(Of Form, Boolean))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = name)
                                If f IsNot Nothing AndAlso act(f) Then tm.Stop()
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Clicks the button or tool-strip item called name on f.</summary>
    Public Sub Click(f As Control, name As String)
        Dim found = f.Controls.Find(name, True)
        If found.Length > 0 Then CType(found(0), Button).PerformClick() : Return
        For Each ts In Ui.All(f).OfType(Of ToolStrip)()
            Dim items = ts.Items.Find(name, True)
            If items.Length > 0 Then items(0).PerformClick() : Return
        Next
        Throw New ArgumentException(name)
    End Sub

    ''' <summary>Picks the product called name in JalveRix's product picker.</summary>
    Public Sub PickProduct(name As String)
        WhenShown("frmSelectProduct", Function(f)
                                          Dim grid = Ui.Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsProduct")
                                          For r = 1 To grid.Rows.Count - 1
                                              If CStr(grid(r, "description")) = name Then grid.Row = r
                                          Next
                                          Click(f, "btOK")
                                          Return True
                                      End Function)
    End Sub

    ''' <summary>Picks the letter called name in ValdeNia's document picker.</summary>
    Public Sub PickDocument(name As String)
        WhenShown("frmDefault", Function(f)
                                    Dim l = Ui.Ctl(Of ListBox)(f, "lstDocuments")
                                    Dim i = l.FindStringExact(name)
                                    If i < 0 Then Return False
                                    l.SelectedIndex = i
                                    Click(f, "btOK")
                                    Return True
                                End Function)
    End Sub

    ''' <summary>Answers the open-file dialog with file.</summary>
    Public Sub OpenFile(file As String)
        Dim ticksShown As Integer
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                If d Is Nothing Then
                                    If ticksShown > 0 Then tm.Stop()
                                    Return
                                End If
                                ' Mono's dialog makes picture thumbnails on a thread; closing it before they are done
                                ' hangs. It is answered a second after it shows.
                                ticksShown += 1
                                If ticksShown < 5 Then Return
                                d.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = file
                                Ui.Press(d.Controls.OfType(Of Button)().First(Function(x) x.Text = "Open"))
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Picks a colour in the colour dialog: the base colour at position index.</summary>
    Public Sub PickColor(index As Integer)
        WhenShown("DialogForm", Function(d)
                                    Dim swatch = Ui.All(d).Where(Function(c) c.GetType().Name = "SmallColorControl").ElementAt(index)
                                    swatch.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(swatch, {EventArgs.Empty})
                                    Ui.Press(d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK"))
                                    Return True
                                End Function)
    End Sub

    ''' <summary>Closes every message box that opens during act and returns their texts.</summary>
    Public Function Boxes(act As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                        texts.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                        f.Close()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Stop()
        End Try
        Return texts
    End Function
End Module
