''' <summary>
''' The class body declares no members or event handlers.
''' </summary>
Public Class frmInfo

End Class
