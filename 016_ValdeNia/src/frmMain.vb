' Declares the controls of the main editing window: a menu strip with file, edit, view, insert,
' format, table and options menus, a tool strip of buttons and combo boxes, context menus for text
' frames and images, a colour dialog and a RichTextBox. The form also keeps public references to
' the current document and customer document, and a private reference to a header or footer.
' Partial classes share one set of fields, so a Handles clause in any other part of frmMain can
' bind to any Friend WithEvents field declared here. The Imports lines let types from these
' namespaces, such as HeaderFooter, be written without a namespace prefix.
Imports TXTextControl
Imports JalveRix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms designer rewrites these declarations when the form is edited in the
    ''' designer, so hand edits here can be overwritten. This container is declared without
    ''' WithEvents, so no Handles clause in this class can bind to its events, and only AddHandler
    ''' can attach handlers to it.
    ''' </summary>
    Private toolStripContainer1 As System.Windows.Forms.ToolStripContainer
    ''' <summary>
    ''' Visual Basic wraps every Friend WithEvents field below in a property. Assigning a new
    ''' control to one detaches the Handles-bound handlers from the old control and attaches them to
    ''' the new one. Friend access also lets other code in this assembly reach these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Editormenu As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A top-level menu item owns its commands through its DropDownItems collection, so where a
    ''' field sits in this list has no effect on where its item appears; the order comes from the
    ''' order items are added to the parent collection.
    ''' </summary>
    Friend WithEvents mnuEditorFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_SaveAs As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators draw a dividing line between groups of items and carry no command, and numbered
    ''' names such as menuItem6 say nothing about position, so find a separator's place from the
    ''' collection it is added to.
    ''' </summary>
    Friend WithEvents menuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_PageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_PrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_Hyperlink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Target As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Normal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_PageLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuView_HeadersAndFooters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuView_Toolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_ButtonBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_StatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_HorizontalRuler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_VerticalRuler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem19 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The seven fields after this one are named for the levels 25, 50, 75, 100, 150, 200 and 300;
    ''' because each level is its own field, one handler can serve all seven by listing them in a
    ''' single Handles clause and checking which item arrives as the sender.
    ''' </summary>
    Friend WithEvents mnuView_Zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Zoom_300 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsert_Image As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert_TextFrame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsert_Hyperlink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert_Target As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsert_PageBreak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_Character As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_Paragraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_Tabs As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The eight fields after this one share its name as a prefix: one attributes entry, two level
    ''' changes and six list styles, each a separate object with its own Click event.
    ''' </summary>
    Friend WithEvents mnuFormat_BulletsAndNumbering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_Attributes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_IncreaseLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_DecreaseLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_ArabicNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_CapitalLetters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_Letters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_RomanNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_SmallRomanNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_BulletsAndNumbering_Bullets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_Styles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_HeadersAndFooters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_Image As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_TextFrame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_TextFrameMarkerLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem20 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These three colour entries sit alongside ColorDialog1, whose ShowDialog returns
    ''' DialogResult.OK only when the user accepts a colour; only in that case does its Color
    ''' property hold the newly chosen value.
    ''' </summary>
    Friend WithEvents mnuFormat_TextColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_TextbackgroundColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat_DocumentBackgroundColor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripMenuItem that has drop-down items still raises its own Click when chosen, so a
    ''' handler bound to a group item such as mnuTable_Insert runs alongside the opening of its
    ''' sub-menu.
    ''' </summary>
    Friend WithEvents mnuTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert_ColumnToTheLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert_ColumnToTheRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert_RowAbove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Insert_RowBelow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Delete_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Delete_Column As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Delete_Rows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Split As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Split_Above As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Split_Below As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Select_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Select_Row As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Select_Cell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_GridLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable_Properties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions_HTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions_PDF As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declared after the options items, yet its position in the File menu is still set only by the
    ''' order in which it is added to that menu's DropDownItems.
    ''' </summary>
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each ToolStripButton on this strip raises its own Click, and a button whose CheckOnClick is
    ''' set flips its Checked value before that event reaches the handler.
    ''' </summary>
    Friend WithEvents toolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton12 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' These three separators are declared among the tool strip fields, but like every separator
    ''' their place on screen comes from the Items collection that holds them, not from this
    ''' declaration order.
    ''' </summary>
    Friend WithEvents menuItem28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripButton16 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or opened with Show; its Cut, Copy and Paste items are distinct objects from the Edit menu
    ''' items, so each needs its own Handles entry to reach the same command.
    ''' </summary>
    Friend WithEvents ContextMenu_TextFrames As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenu_TextFrames_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_TextFrames_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_TextFrames_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_TextFrames_FormatTextFrame As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Offers Cut, Copy and Paste like the text frame menu, but among its fields there is no
    ''' formatting entry.
    ''' </summary>
    Friend WithEvents ContextMenu_Images As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenu_Images_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Images_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Images_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Like toolStripContainer1, this is neither WithEvents nor Friend, so only this class can use
    ''' it and Handles clauses cannot target it.
    ''' </summary>
    Private ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Separate from mnuEdit_Delete; a handler bound to one does not run for the other unless both
    ''' are named in its Handles clause.
    ''' </summary>
    Friend WithEvents mnuEditorDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each ToolStripComboBox wraps a ComboBox, so its choice is read through Text, SelectedItem or
    ''' SelectedIndex; SelectedIndex is -1 and SelectedItem is Nothing when nothing is selected, and
    ''' code reading them must handle that case.
    ''' </summary>
    Friend WithEvents cbfield1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cbfield2 As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' The menu item here and btSend are separate objects even where they start the same action;
    ''' one handler can serve both by naming each in its Handles clause.
    ''' </summary>
    Friend WithEvents VerzendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentHernoemenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BerekenTabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductLadenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' When the DropDownStyle allows typing, Text can hold a name that is not among the Items, so a
    ''' typed value may not match any installed font family.
    ''' </summary>
    Friend WithEvents cbfont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Text holds a string, so a size such as 10.5 has to be parsed out of it, and empty or
    ''' non-numeric text yields no number at all.
    ''' </summary>
    Friend WithEvents cbFontsize As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Despite the mnu prefix, both of these are ToolStripButton fields, so they raise Click like
    ''' the other toolbar buttons and have no drop-down items.
    ''' </summary>
    Friend WithEvents mnubtDoMergeField As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnubtDoMergeFields2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UploadRtfBestandInGeheugenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A standard Windows Forms RichTextBox: its content is read as RTF markup through the Rtf
    ''' property and as plain text through Text, and assigning text that is not valid RTF to Rtf
    ''' throws an ArgumentException.
    ''' </summary>
    Friend WithEvents rtf As System.Windows.Forms.RichTextBox

#Region "Declarations"

    ''' <summary>
    ''' Both document references start as Nothing. Because they are Public fields rather than
    ''' properties, other code can replace them without this form running any code.
    ''' </summary>
    Public Currentdocument As Local.Document
    ''' <summary>
    ''' Independent of Currentdocument: assigning one leaves the other unchanged, so the two can
    ''' refer to different objects, or one can be Nothing while the other is set.
    ''' </summary>
    Public CurrentCustomerDocument As Local.CustomerDocument

#End Region

    ''' <summary>
    ''' Declared outside the Declarations region, with the HeaderFooter type from the imported
    ''' TXTextControl namespace. It starts as Nothing, so code that reads it must allow for Nothing.
    ''' </summary>
    Private m_ActiveHeaderFooter As HeaderFooter

End Class
