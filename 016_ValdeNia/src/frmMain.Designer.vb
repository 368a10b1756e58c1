Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextMenu_Images_FormatImage As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ContextMenu_Text As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenu_Text_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Text_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Text_Paste As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ContextMenu_Text_Character As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Text_Paragraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Text_BulletsAndNumbering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents ContextMenu_Text_InsertTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Text_TableProperties As System.Windows.Forms.ToolStripMenuItem

End Class
