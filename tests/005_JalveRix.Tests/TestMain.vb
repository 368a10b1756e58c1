Imports System.Windows.Forms

' The members of the program's main window (017 frmMain) that the library reaches through
' clGlobal.Mainform.
Public Class TestMain
    Inherits Form
    Public toolstrip As New ToolStrip
    Public lblstatus As New ToolStripStatusLabel
    Public pbmain As New ToolStripProgressBar
End Class
