Imports JalveRix
Imports Xunit
Public Class SmokeTmp
    <Fact>
    Public Sub AllFormsOpen()
        Db.Start()
        Dim errs As New List(Of String)
        For Each t In GetType(clGlobal).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
            Try
                Dim f = CType(Activator.CreateInstance(t), Form)
                f.Show() : Application.DoEvents() : f.Close()
            Catch ex As Exception
                errs.Add(t.Name & ": " & ex.ToString().Substring(0, Math.Min(400, ex.ToString().Length)))
            End Try
        Next
        Assert.True(errs.Count = 0, String.Join(vbLf, errs))
    End Sub
End Class
