''' <summary>
''' Empty class with no members, fields or behaviour of its own.
''' </summary>
Public Class testlogin

End Class
