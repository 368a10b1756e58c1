' The till and the person at it: started with the till's command line, as CATCassys.exe is, it
' opens frmCATCassys and clicks the buttons named in CLICK one after another; message boxes are
' answered with OK and their text, like the text boxes after each click, goes to the output.
Module Till
    Sub Main()
        Dim f As New CATCassys.frmCATCassys
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                        Console.WriteLine("message: " & String.Join(" ", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(box)))))
                                        box.Controls.OfType(Of Button)().First().PerformClick()
                                    Next
                                End Sub
        answer.Start()
        AddHandler f.Shown, Sub()
                                For Each name In Environment.GetEnvironmentVariable("CLICK").Split(","c)
                                    CType(f.Controls(name), Button).PerformClick()
                                    For Each t In f.Controls.OfType(Of TextBox)().Where(Function(x) x.Name <> "txtstatus")
                                        Console.WriteLine(t.Name & "=" & t.Text)
                                    Next
                                Next
                            End Sub
        Application.Run(f)
    End Sub
End Module
