Partial Public Class clSetup

    Private mysql As clMySQL
    Private CM As clCommon
    ''' <summary>
    ''' Each clSetup creates its own new helper instances once, here.
    ''' </summary>
    Public Sub New()
        mysql = New clMySQL()
        CM = New clCommon()
    End Sub

End Class
