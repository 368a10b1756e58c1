' Answers the modal dialogs (MsgBox, InputBox, the part's own) that a call opens, in order: a
' timer on the test thread runs inside each dialog's message loop.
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

    ''' <summary>Clicks the dialog's button with this text (a MsgBox's OK, Yes, No).</summary>
    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Types into an InputBox and confirms it.</summary>
    Public Function Typed(text As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   Press("OK")(f)
               End Sub
    End Function

    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function

    ''' <summary>The tool-strip item called name.</summary>
    Public Function Item(f As Control, name As String) As ToolStripItem
        Return f.Controls.Find("ToolStrip1", True).Cast(Of ToolStrip)().SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = name)
    End Function
End Module
