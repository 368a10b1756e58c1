Imports System.Windows.Forms

' Drives the library's modal dialogs: a timer on the test thread runs in the dialog's message loop.
Public Module Ui
    Public LastError As Exception

    ''' <summary>Runs act once on the first shown form of type T; an error closes the form and is kept in LastError.</summary>
    Public Sub OnShown(Of T As Form)(act As Action(Of T))
        LastError = Nothing
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Stop()
                                Try
                                    act(f)
                                Catch ex As Exception
                                    LastError = ex
                                    f.Close()
                                End Try
                            End Sub
        tm.Start()
    End Sub

    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function

    ''' <summary>Clicks the button or tool-strip item called name.</summary>
    Public Sub Click(f As Control, name As String)
        Dim found = f.Controls.Find(name, True)
        If found.Length > 0 Then CType(found(0), Button).PerformClick() : Return
        For Each ts In All(f).OfType(Of ToolStrip)()
            Dim items = ts.Items.Find(name, True)
            If items.Length > 0 Then items(0).PerformClick() : Return
        Next
        Throw New ArgumentException(name)
    End Sub

    Private Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function
End Module
