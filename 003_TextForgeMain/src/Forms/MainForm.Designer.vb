Namespace Forms
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrText As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrText_JustifyFill As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPlugins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing_Alternate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing_CapitaliseInitial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing_CapitaliseWords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing_Random As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Paragraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Paragraph_JustifyLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Paragraph_JustifyRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Paragraph_JustifyFill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Paragraph_JustifyCentre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssGeneral As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssSelectionLength As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tbrDocument As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrDocument_ColumnWidthLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tbrDocument_ColumnWidth As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Revert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_SaveCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Casing_Lower As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Casing_Upper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrText_JustifyLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrText_JustifyRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrText_JustfiyCentre As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrFile As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrFile_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrFile_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrFile_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuText_Sorting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Sorting_Ascending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Sorting_Decending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrText_SortAscending As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrText_SortDecending As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEdit_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
