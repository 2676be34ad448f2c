Namespace Forms
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssGeneral = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssClipboardMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLineLength = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssSelectionLength = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabDocuments = New System.Windows.Forms.TabControl()
        Me.ctxDocuments = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxDocuments_Filename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxDocuments_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxDocuments_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxDocuments_CloseAllButThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxDocuments_CopyFullPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxDocuments_OpenContainingFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Revert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_SaveCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_RecentFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlugins = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing_Alternate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing_CapitaliseInitial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing_CapitaliseWords = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing_Random = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Casing_Lower = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Casing_Upper = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Cipher = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Cipher_Rot13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_ToBase64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_FromBase64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Conversion_Encoding_ToBinary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_FromBinary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Conversion_Encoding_ToHex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_FromHex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Conversion_Encoding_GetBytesAscii = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_GetBytesUnicode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_GetBytesBigEndianUnicode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Encoding_GetBytesUtf8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Hashing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_Hashing_MD5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_HTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_HTML_UrlEncode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_HTML_UrlDecode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_HTML_HtmlEncode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Conversion_HTML_HtmlDecode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Conversion_HTML_HtmlPathEncode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Indentation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Indentation_Indent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Indentation_Unindent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Indentation_MatchPreviousLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Ordering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Ordering_Reverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Paragraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Paragraph_JustifyLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Paragraph_JustifyRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Paragraph_JustifyCentre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Paragraph_JustifyFill = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Paragraph_RemoveLinebreaks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Sorting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Sorting_Ascending = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Sorting_Decending = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Other = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText_Other_RemoveDuplicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuText_Generate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_CheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_OnTheWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OnTheWeb_TextForgeSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OnTheWeb_TextForge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_OnTheWeb_Author = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_OnTheWeb_MoreSoftware = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrFile = New System.Windows.Forms.ToolStrip()
        Me.tbrFile_New = New System.Windows.Forms.ToolStripButton()
        Me.tbrFile_Open = New System.Windows.Forms.ToolStripButton()
        Me.tbrFile_Save = New System.Windows.Forms.ToolStripButton()
        Me.tbrFile_Close = New System.Windows.Forms.ToolStripButton()
        Me.tbrText = New System.Windows.Forms.ToolStrip()
        Me.tbrText_JustifyLeft = New System.Windows.Forms.ToolStripButton()
        Me.tbrText_JustfiyCentre = New System.Windows.Forms.ToolStripButton()
        Me.tbrText_JustifyRight = New System.Windows.Forms.ToolStripButton()
        Me.tbrText_JustifyFill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrText_SortDecending = New System.Windows.Forms.ToolStripButton()
        Me.tbrText_SortAscending = New System.Windows.Forms.ToolStripButton()
        Me.tbrDocument = New System.Windows.Forms.ToolStrip()
        Me.tbrDocument_ColumnWidthLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tbrDocument_ColumnWidth = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrScheme = New System.Windows.Forms.ToolStrip()
        Me.tbrScheme_Selected = New System.Windows.Forms.ToolStripComboBox()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ctxDocuments.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.tbrFile.SuspendLayout()
        Me.tbrText.SuspendLayout()
        Me.tbrDocument.SuspendLayout()
        Me.tbrScheme.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.tabDocuments)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(746, 385)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(746, 509)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tbrFile)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tbrText)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tbrDocument)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tbrScheme)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssGeneral, Me.tssClipboardMode, Me.tssLineLength, Me.tssSelectionLength})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(746, 25)
        Me.StatusStrip1.TabIndex = 0
        '
        'tssGeneral
        '
        Me.tssGeneral.Image = My.Resources.Resources.about
        Me.tssGeneral.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tssGeneral.Name = "tssGeneral"
        Me.tssGeneral.Size = New System.Drawing.Size(505, 20)
        Me.tssGeneral.Spring = True
        Me.tssGeneral.Text = "Welcome to textForge..."
        Me.tssGeneral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssClipboardMode
        '
        Me.tssClipboardMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tssClipboardMode.Image = My.Resources.Resources.paste
        Me.tssClipboardMode.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.tssClipboardMode.Name = "tssClipboardMode"
        Me.tssClipboardMode.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.tssClipboardMode.Size = New System.Drawing.Size(28, 20)
        Me.tssClipboardMode.ToolTipText = "Any text operations will be performed on the clipboard's contents"
        Me.tssClipboardMode.Visible = False
        '
        'tssLineLength
        '
        Me.tssLineLength.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tssLineLength.Image = My.Resources.Resources.code_line
        Me.tssLineLength.Margin = New System.Windows.Forms.Padding(0, 3, 6, 2)
        Me.tssLineLength.Name = "tssLineLength"
        Me.tssLineLength.Size = New System.Drawing.Size(101, 20)
        Me.tssLineLength.Text = "Line Length: 0"
        '
        'tssSelectionLength
        '
        Me.tssSelectionLength.Image = My.Resources.Resources.selection
        Me.tssSelectionLength.Name = "tssSelectionLength"
        Me.tssSelectionLength.Size = New System.Drawing.Size(119, 20)
        Me.tssSelectionLength.Text = "Selected Length: 0"
        '
        'tabDocuments
        '
        Me.tabDocuments.ContextMenuStrip = Me.ctxDocuments
        Me.tabDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDocuments.Location = New System.Drawing.Point(0, 0)
        Me.tabDocuments.Name = "tabDocuments"
        Me.tabDocuments.SelectedIndex = 0
        Me.tabDocuments.Size = New System.Drawing.Size(746, 385)
        Me.tabDocuments.TabIndex = 0
        '
        'ctxDocuments
        '
        Me.ctxDocuments.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxDocuments_Filename, Me.ToolStripSeparator17, Me.ctxDocuments_Save, Me.ctxDocuments_Close, Me.ctxDocuments_CloseAllButThis, Me.ToolStripSeparator16, Me.ctxDocuments_CopyFullPath, Me.ctxDocuments_OpenContainingFolder})
        Me.ctxDocuments.Name = "ctxDocuments"
        Me.ctxDocuments.Size = New System.Drawing.Size(202, 148)
        '
        'ctxDocuments_Filename
        '
        Me.ctxDocuments_Filename.Enabled = False
        Me.ctxDocuments_Filename.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxDocuments_Filename.Name = "ctxDocuments_Filename"
        Me.ctxDocuments_Filename.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_Filename.Text = "<filename>"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(198, 6)
        '
        'ctxDocuments_Save
        '
        Me.ctxDocuments_Save.Image = My.Resources.Resources.floppy_disk
        Me.ctxDocuments_Save.Name = "ctxDocuments_Save"
        Me.ctxDocuments_Save.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_Save.Text = "Save"
        '
        'ctxDocuments_Close
        '
        Me.ctxDocuments_Close.Image = My.Resources.Resources.folder_closed
        Me.ctxDocuments_Close.Name = "ctxDocuments_Close"
        Me.ctxDocuments_Close.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_Close.Text = "Close"
        '
        'ctxDocuments_CloseAllButThis
        '
        Me.ctxDocuments_CloseAllButThis.Name = "ctxDocuments_CloseAllButThis"
        Me.ctxDocuments_CloseAllButThis.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_CloseAllButThis.Text = "Close All But This"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(198, 6)
        '
        'ctxDocuments_CopyFullPath
        '
        Me.ctxDocuments_CopyFullPath.Image = My.Resources.Resources.copy
        Me.ctxDocuments_CopyFullPath.Name = "ctxDocuments_CopyFullPath"
        Me.ctxDocuments_CopyFullPath.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_CopyFullPath.Text = "Copy Full Path"
        '
        'ctxDocuments_OpenContainingFolder
        '
        Me.ctxDocuments_OpenContainingFolder.Name = "ctxDocuments_OpenContainingFolder"
        Me.ctxDocuments_OpenContainingFolder.Size = New System.Drawing.Size(201, 22)
        Me.ctxDocuments_OpenContainingFolder.Text = "Open Containing Folder"
        '
        'MenuStrip
        '
        Me.MenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPlugins, Me.mnuTools, Me.mnuWindow, Me.mnuHelp})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(746, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_New, Me.mnuFile_Open, Me.mnuFile_Revert, Me.ToolStripSeparator3, Me.mnuFile_Save, Me.mnuFile_SaveAs, Me.mnuFile_SaveCopy, Me.ToolStripSeparator12, Me.mnuFile_Close, Me.ToolStripSeparator1, Me.mnuFile_RecentFiles, Me.ToolStripSeparator13, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFile_New
        '
        Me.mnuFile_New.Image = My.Resources.Resources.document_plain_new
        Me.mnuFile_New.Name = "mnuFile_New"
        Me.mnuFile_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFile_New.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_New.Text = "New"
        '
        'mnuFile_Open
        '
        Me.mnuFile_Open.Image = My.Resources.Resources.folder_document
        Me.mnuFile_Open.Name = "mnuFile_Open"
        Me.mnuFile_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFile_Open.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_Open.Text = "Open..."
        '
        'mnuFile_Revert
        '
        Me.mnuFile_Revert.Name = "mnuFile_Revert"
        Me.mnuFile_Revert.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_Revert.Text = "Revert"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(152, 6)
        '
        'mnuFile_Save
        '
        Me.mnuFile_Save.Image = My.Resources.Resources.floppy_disk
        Me.mnuFile_Save.Name = "mnuFile_Save"
        Me.mnuFile_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFile_Save.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_Save.Text = "Save"
        '
        'mnuFile_SaveAs
        '
        Me.mnuFile_SaveAs.Image = My.Resources.Resources.save_as
        Me.mnuFile_SaveAs.Name = "mnuFile_SaveAs"
        Me.mnuFile_SaveAs.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_SaveAs.Text = "Save As..."
        '
        'mnuFile_SaveCopy
        '
        Me.mnuFile_SaveCopy.Name = "mnuFile_SaveCopy"
        Me.mnuFile_SaveCopy.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_SaveCopy.Text = "Save Copy..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(152, 6)
        '
        'mnuFile_Close
        '
        Me.mnuFile_Close.Image = My.Resources.Resources.folder_closed
        Me.mnuFile_Close.Name = "mnuFile_Close"
        Me.mnuFile_Close.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_Close.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(152, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'mnuFile_RecentFiles
        '
        Me.mnuFile_RecentFiles.Name = "mnuFile_RecentFiles"
        Me.mnuFile_RecentFiles.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_RecentFiles.Text = "Recent Files"
        Me.mnuFile_RecentFiles.Visible = False
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(152, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Image = My.Resources.Resources._exit
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(155, 22)
        Me.mnuFile_Exit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit_Undo, Me.mnuEdit_Redo, Me.ToolStripSeparator4, Me.mnuEdit_Cut, Me.mnuEdit_Copy, Me.mnuEdit_Paste, Me.ToolStripSeparator7, Me.mnuEdit_Delete})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEdit_Undo
        '
        Me.mnuEdit_Undo.Image = My.Resources.Resources.undo
        Me.mnuEdit_Undo.Name = "mnuEdit_Undo"
        Me.mnuEdit_Undo.ShortcutKeyDisplayString = "Ctrl+Z"
        Me.mnuEdit_Undo.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Undo.Text = "Undo"
        '
        'mnuEdit_Redo
        '
        Me.mnuEdit_Redo.Image = My.Resources.Resources.redo
        Me.mnuEdit_Redo.Name = "mnuEdit_Redo"
        Me.mnuEdit_Redo.ShortcutKeyDisplayString = "Ctrl+Y"
        Me.mnuEdit_Redo.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Redo.Text = "Redo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(141, 6)
        '
        'mnuEdit_Cut
        '
        Me.mnuEdit_Cut.Image = My.Resources.Resources.cut
        Me.mnuEdit_Cut.Name = "mnuEdit_Cut"
        Me.mnuEdit_Cut.ShortcutKeyDisplayString = "Ctrl+X"
        Me.mnuEdit_Cut.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Cut.Text = "Cut"
        '
        'mnuEdit_Copy
        '
        Me.mnuEdit_Copy.Image = My.Resources.Resources.copy
        Me.mnuEdit_Copy.Name = "mnuEdit_Copy"
        Me.mnuEdit_Copy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.mnuEdit_Copy.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Copy.Text = "Copy"
        '
        'mnuEdit_Paste
        '
        Me.mnuEdit_Paste.Image = My.Resources.Resources.paste
        Me.mnuEdit_Paste.Name = "mnuEdit_Paste"
        Me.mnuEdit_Paste.ShortcutKeyDisplayString = "Ctrl+V"
        Me.mnuEdit_Paste.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Paste.Text = "Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(141, 6)
        '
        'mnuEdit_Delete
        '
        Me.mnuEdit_Delete.Image = My.Resources.Resources.delete
        Me.mnuEdit_Delete.Name = "mnuEdit_Delete"
        Me.mnuEdit_Delete.Size = New System.Drawing.Size(144, 22)
        Me.mnuEdit_Delete.Text = "Delete"
        '
        'mnuPlugins
        '
        Me.mnuPlugins.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Casing, Me.mnuText_Conversion, Me.mnuText_Indentation, Me.mnuText_Ordering, Me.mnuText_Paragraph, Me.mnuText_Sorting, Me.mnuText_Other, Me.ToolStripSeparator8, Me.mnuText_Generate})
        Me.mnuPlugins.Name = "mnuPlugins"
        Me.mnuPlugins.Size = New System.Drawing.Size(41, 20)
        Me.mnuPlugins.Text = "Text"
        '
        'mnuText_Casing
        '
        Me.mnuText_Casing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Casing_Alternate, Me.mnuText_Casing_CapitaliseInitial, Me.mnuText_Casing_CapitaliseWords, Me.mnuText_Casing_Random, Me.ToolStripSeparator5, Me.mnuText_Casing_Lower, Me.mnuText_Casing_Upper})
        Me.mnuText_Casing.Name = "mnuText_Casing"
        Me.mnuText_Casing.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Casing.Text = "Casing"
        '
        'mnuText_Casing_Alternate
        '
        Me.mnuText_Casing_Alternate.Image = My.Resources.Resources.font
        Me.mnuText_Casing_Alternate.Name = "mnuText_Casing_Alternate"
        Me.mnuText_Casing_Alternate.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_Alternate.Text = "aLtErNaTe"
        '
        'mnuText_Casing_CapitaliseInitial
        '
        Me.mnuText_Casing_CapitaliseInitial.Name = "mnuText_Casing_CapitaliseInitial"
        Me.mnuText_Casing_CapitaliseInitial.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_CapitaliseInitial.Text = "Capitalise initial"
        '
        'mnuText_Casing_CapitaliseWords
        '
        Me.mnuText_Casing_CapitaliseWords.Name = "mnuText_Casing_CapitaliseWords"
        Me.mnuText_Casing_CapitaliseWords.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_CapitaliseWords.Text = "Capitalise Words"
        '
        'mnuText_Casing_Random
        '
        Me.mnuText_Casing_Random.Name = "mnuText_Casing_Random"
        Me.mnuText_Casing_Random.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_Random.Text = "RAnDom"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(159, 6)
        '
        'mnuText_Casing_Lower
        '
        Me.mnuText_Casing_Lower.Image = My.Resources.Resources.text_normal
        Me.mnuText_Casing_Lower.Name = "mnuText_Casing_Lower"
        Me.mnuText_Casing_Lower.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_Lower.Text = "lower"
        '
        'mnuText_Casing_Upper
        '
        Me.mnuText_Casing_Upper.Name = "mnuText_Casing_Upper"
        Me.mnuText_Casing_Upper.Size = New System.Drawing.Size(162, 22)
        Me.mnuText_Casing_Upper.Text = "UPPER"
        '
        'mnuText_Conversion
        '
        Me.mnuText_Conversion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Conversion_Cipher, Me.mnuText_Conversion_Encoding, Me.mnuText_Conversion_Hashing, Me.mnuText_Conversion_HTML})
        Me.mnuText_Conversion.Image = My.Resources.Resources.objects_transform
        Me.mnuText_Conversion.Name = "mnuText_Conversion"
        Me.mnuText_Conversion.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Conversion.Text = "Conversion"
        '
        'mnuText_Conversion_Cipher
        '
        Me.mnuText_Conversion_Cipher.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Conversion_Cipher_Rot13})
        Me.mnuText_Conversion_Cipher.Name = "mnuText_Conversion_Cipher"
        Me.mnuText_Conversion_Cipher.Size = New System.Drawing.Size(124, 22)
        Me.mnuText_Conversion_Cipher.Text = "Cipher"
        '
        'mnuText_Conversion_Cipher_Rot13
        '
        Me.mnuText_Conversion_Cipher_Rot13.Image = My.Resources.Resources.replace2
        Me.mnuText_Conversion_Cipher_Rot13.Name = "mnuText_Conversion_Cipher_Rot13"
        Me.mnuText_Conversion_Cipher_Rot13.Size = New System.Drawing.Size(109, 22)
        Me.mnuText_Conversion_Cipher_Rot13.Text = "Rot-13"
        '
        'mnuText_Conversion_Encoding
        '
        Me.mnuText_Conversion_Encoding.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Conversion_Encoding_ToBase64, Me.mnuText_Conversion_Encoding_FromBase64, Me.ToolStripSeparator10, Me.mnuText_Conversion_Encoding_ToBinary, Me.mnuText_Conversion_Encoding_FromBinary, Me.ToolStripSeparator18, Me.mnuText_Conversion_Encoding_ToHex, Me.mnuText_Conversion_Encoding_FromHex, Me.ToolStripSeparator19, Me.mnuText_Conversion_Encoding_GetBytesAscii, Me.mnuText_Conversion_Encoding_GetBytesUnicode, Me.mnuText_Conversion_Encoding_GetBytesBigEndianUnicode, Me.mnuText_Conversion_Encoding_GetBytesUtf8})
        Me.mnuText_Conversion_Encoding.Name = "mnuText_Conversion_Encoding"
        Me.mnuText_Conversion_Encoding.Size = New System.Drawing.Size(124, 22)
        Me.mnuText_Conversion_Encoding.Text = "Encoding"
        '
        'mnuText_Conversion_Encoding_ToBase64
        '
        Me.mnuText_Conversion_Encoding_ToBase64.Name = "mnuText_Conversion_Encoding_ToBase64"
        Me.mnuText_Conversion_Encoding_ToBase64.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_ToBase64.Text = "To Base64"
        '
        'mnuText_Conversion_Encoding_FromBase64
        '
        Me.mnuText_Conversion_Encoding_FromBase64.Name = "mnuText_Conversion_Encoding_FromBase64"
        Me.mnuText_Conversion_Encoding_FromBase64.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_FromBase64.Text = "From Base64"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(228, 6)
        '
        'mnuText_Conversion_Encoding_ToBinary
        '
        Me.mnuText_Conversion_Encoding_ToBinary.Name = "mnuText_Conversion_Encoding_ToBinary"
        Me.mnuText_Conversion_Encoding_ToBinary.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_ToBinary.Text = "To Binary"
        '
        'mnuText_Conversion_Encoding_FromBinary
        '
        Me.mnuText_Conversion_Encoding_FromBinary.Name = "mnuText_Conversion_Encoding_FromBinary"
        Me.mnuText_Conversion_Encoding_FromBinary.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_FromBinary.Text = "From Binary"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(228, 6)
        '
        'mnuText_Conversion_Encoding_ToHex
        '
        Me.mnuText_Conversion_Encoding_ToHex.Name = "mnuText_Conversion_Encoding_ToHex"
        Me.mnuText_Conversion_Encoding_ToHex.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_ToHex.Text = "To Hex"
        '
        'mnuText_Conversion_Encoding_FromHex
        '
        Me.mnuText_Conversion_Encoding_FromHex.Name = "mnuText_Conversion_Encoding_FromHex"
        Me.mnuText_Conversion_Encoding_FromHex.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_FromHex.Text = "From Hex"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(228, 6)
        '
        'mnuText_Conversion_Encoding_GetBytesAscii
        '
        Me.mnuText_Conversion_Encoding_GetBytesAscii.Name = "mnuText_Conversion_Encoding_GetBytesAscii"
        Me.mnuText_Conversion_Encoding_GetBytesAscii.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_GetBytesAscii.Text = "GetBytes (Ascii)"
        '
        'mnuText_Conversion_Encoding_GetBytesUnicode
        '
        Me.mnuText_Conversion_Encoding_GetBytesUnicode.Name = "mnuText_Conversion_Encoding_GetBytesUnicode"
        Me.mnuText_Conversion_Encoding_GetBytesUnicode.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_GetBytesUnicode.Text = "GetBytes (Unicode)"
        '
        'mnuText_Conversion_Encoding_GetBytesBigEndianUnicode
        '
        Me.mnuText_Conversion_Encoding_GetBytesBigEndianUnicode.Name = "mnuText_Conversion_Encoding_GetBytesBigEndianUnicode"
        Me.mnuText_Conversion_Encoding_GetBytesBigEndianUnicode.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_GetBytesBigEndianUnicode.Text = "GetBytes (BigEndian Unicode)"
        '
        'mnuText_Conversion_Encoding_GetBytesUtf8
        '
        Me.mnuText_Conversion_Encoding_GetBytesUtf8.Name = "mnuText_Conversion_Encoding_GetBytesUtf8"
        Me.mnuText_Conversion_Encoding_GetBytesUtf8.Size = New System.Drawing.Size(231, 22)
        Me.mnuText_Conversion_Encoding_GetBytesUtf8.Text = "GetBytes (Utf-8)"
        '
        'mnuText_Conversion_Hashing
        '
        Me.mnuText_Conversion_Hashing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Conversion_Hashing_MD5})
        Me.mnuText_Conversion_Hashing.Name = "mnuText_Conversion_Hashing"
        Me.mnuText_Conversion_Hashing.Size = New System.Drawing.Size(124, 22)
        Me.mnuText_Conversion_Hashing.Text = "Hashing"
        '
        'mnuText_Conversion_Hashing_MD5
        '
        Me.mnuText_Conversion_Hashing_MD5.Name = "mnuText_Conversion_Hashing_MD5"
        Me.mnuText_Conversion_Hashing_MD5.Size = New System.Drawing.Size(99, 22)
        Me.mnuText_Conversion_Hashing_MD5.Text = "MD5"
        '
        'mnuText_Conversion_HTML
        '
        Me.mnuText_Conversion_HTML.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Conversion_HTML_UrlEncode, Me.mnuText_Conversion_HTML_UrlDecode, Me.mnuText_Conversion_HTML_HtmlEncode, Me.mnuText_Conversion_HTML_HtmlDecode, Me.ToolStripSeparator9, Me.mnuText_Conversion_HTML_HtmlPathEncode})
        Me.mnuText_Conversion_HTML.Name = "mnuText_Conversion_HTML"
        Me.mnuText_Conversion_HTML.Size = New System.Drawing.Size(124, 22)
        Me.mnuText_Conversion_HTML.Text = "HTML"
        '
        'mnuText_Conversion_HTML_UrlEncode
        '
        Me.mnuText_Conversion_HTML_UrlEncode.Name = "mnuText_Conversion_HTML_UrlEncode"
        Me.mnuText_Conversion_HTML_UrlEncode.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Conversion_HTML_UrlEncode.Text = "URL Encode"
        '
        'mnuText_Conversion_HTML_UrlDecode
        '
        Me.mnuText_Conversion_HTML_UrlDecode.Name = "mnuText_Conversion_HTML_UrlDecode"
        Me.mnuText_Conversion_HTML_UrlDecode.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Conversion_HTML_UrlDecode.Text = "URL Decode"
        '
        'mnuText_Conversion_HTML_HtmlEncode
        '
        Me.mnuText_Conversion_HTML_HtmlEncode.Name = "mnuText_Conversion_HTML_HtmlEncode"
        Me.mnuText_Conversion_HTML_HtmlEncode.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Conversion_HTML_HtmlEncode.Text = "HTML Encode"
        '
        'mnuText_Conversion_HTML_HtmlDecode
        '
        Me.mnuText_Conversion_HTML_HtmlDecode.Name = "mnuText_Conversion_HTML_HtmlDecode"
        Me.mnuText_Conversion_HTML_HtmlDecode.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Conversion_HTML_HtmlDecode.Text = "HTML Decode"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(173, 6)
        '
        'mnuText_Conversion_HTML_HtmlPathEncode
        '
        Me.mnuText_Conversion_HTML_HtmlPathEncode.Name = "mnuText_Conversion_HTML_HtmlPathEncode"
        Me.mnuText_Conversion_HTML_HtmlPathEncode.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Conversion_HTML_HtmlPathEncode.Text = "HTML Path Encode"
        '
        'mnuText_Indentation
        '
        Me.mnuText_Indentation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Indentation_Indent, Me.mnuText_Indentation_Unindent, Me.ToolStripSeparator14, Me.mnuText_Indentation_MatchPreviousLine})
        Me.mnuText_Indentation.Name = "mnuText_Indentation"
        Me.mnuText_Indentation.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Indentation.Text = "Indentation"
        '
        'mnuText_Indentation_Indent
        '
        Me.mnuText_Indentation_Indent.Image = My.Resources.Resources.navigate_right
        Me.mnuText_Indentation_Indent.Name = "mnuText_Indentation_Indent"
        Me.mnuText_Indentation_Indent.Size = New System.Drawing.Size(181, 22)
        Me.mnuText_Indentation_Indent.Text = "Indent"
        '
        'mnuText_Indentation_Unindent
        '
        Me.mnuText_Indentation_Unindent.Image = My.Resources.Resources.navigate_left
        Me.mnuText_Indentation_Unindent.Name = "mnuText_Indentation_Unindent"
        Me.mnuText_Indentation_Unindent.Size = New System.Drawing.Size(181, 22)
        Me.mnuText_Indentation_Unindent.Text = "Unindent"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(178, 6)
        '
        'mnuText_Indentation_MatchPreviousLine
        '
        Me.mnuText_Indentation_MatchPreviousLine.Image = My.Resources.Resources.code_line
        Me.mnuText_Indentation_MatchPreviousLine.Name = "mnuText_Indentation_MatchPreviousLine"
        Me.mnuText_Indentation_MatchPreviousLine.Size = New System.Drawing.Size(181, 22)
        Me.mnuText_Indentation_MatchPreviousLine.Text = "Match Previous Line"
        '
        'mnuText_Ordering
        '
        Me.mnuText_Ordering.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Ordering_Reverse})
        Me.mnuText_Ordering.Name = "mnuText_Ordering"
        Me.mnuText_Ordering.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Ordering.Text = "Ordering"
        '
        'mnuText_Ordering_Reverse
        '
        Me.mnuText_Ordering_Reverse.Image = My.Resources.Resources.refresh
        Me.mnuText_Ordering_Reverse.Name = "mnuText_Ordering_Reverse"
        Me.mnuText_Ordering_Reverse.Size = New System.Drawing.Size(114, 22)
        Me.mnuText_Ordering_Reverse.Text = "Reverse"
        '
        'mnuText_Paragraph
        '
        Me.mnuText_Paragraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Paragraph_JustifyLeft, Me.mnuText_Paragraph_JustifyRight, Me.mnuText_Paragraph_JustifyCentre, Me.mnuText_Paragraph_JustifyFill, Me.ToolStripSeparator15, Me.mnuText_Paragraph_RemoveLinebreaks})
        Me.mnuText_Paragraph.Image = My.Resources.Resources.symbol_paragraph
        Me.mnuText_Paragraph.Name = "mnuText_Paragraph"
        Me.mnuText_Paragraph.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Paragraph.Text = "Paragraph"
        '
        'mnuText_Paragraph_JustifyLeft
        '
        Me.mnuText_Paragraph_JustifyLeft.Image = My.Resources.Resources.text_align_left
        Me.mnuText_Paragraph_JustifyLeft.Name = "mnuText_Paragraph_JustifyLeft"
        Me.mnuText_Paragraph_JustifyLeft.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Paragraph_JustifyLeft.Text = "Justify Left"
        '
        'mnuText_Paragraph_JustifyRight
        '
        Me.mnuText_Paragraph_JustifyRight.Image = My.Resources.Resources.text_align_right
        Me.mnuText_Paragraph_JustifyRight.Name = "mnuText_Paragraph_JustifyRight"
        Me.mnuText_Paragraph_JustifyRight.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Paragraph_JustifyRight.Text = "Justify Right"
        '
        'mnuText_Paragraph_JustifyCentre
        '
        Me.mnuText_Paragraph_JustifyCentre.Image = My.Resources.Resources.text_align_center
        Me.mnuText_Paragraph_JustifyCentre.Name = "mnuText_Paragraph_JustifyCentre"
        Me.mnuText_Paragraph_JustifyCentre.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Paragraph_JustifyCentre.Text = "Justify Centre"
        '
        'mnuText_Paragraph_JustifyFill
        '
        Me.mnuText_Paragraph_JustifyFill.Image = My.Resources.Resources.text_align_justified
        Me.mnuText_Paragraph_JustifyFill.Name = "mnuText_Paragraph_JustifyFill"
        Me.mnuText_Paragraph_JustifyFill.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Paragraph_JustifyFill.Text = "Justify Fill"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(173, 6)
        '
        'mnuText_Paragraph_RemoveLinebreaks
        '
        Me.mnuText_Paragraph_RemoveLinebreaks.Name = "mnuText_Paragraph_RemoveLinebreaks"
        Me.mnuText_Paragraph_RemoveLinebreaks.Size = New System.Drawing.Size(176, 22)
        Me.mnuText_Paragraph_RemoveLinebreaks.Text = "Remove Linebreaks"
        '
        'mnuText_Sorting
        '
        Me.mnuText_Sorting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Sorting_Ascending, Me.mnuText_Sorting_Decending})
        Me.mnuText_Sorting.Image = My.Resources.Resources.sort_up_down
        Me.mnuText_Sorting.Name = "mnuText_Sorting"
        Me.mnuText_Sorting.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Sorting.Text = "Sorting"
        '
        'mnuText_Sorting_Ascending
        '
        Me.mnuText_Sorting_Ascending.Image = My.Resources.Resources.sort_az_ascending
        Me.mnuText_Sorting_Ascending.Name = "mnuText_Sorting_Ascending"
        Me.mnuText_Sorting_Ascending.Size = New System.Drawing.Size(131, 22)
        Me.mnuText_Sorting_Ascending.Text = "Ascending"
        '
        'mnuText_Sorting_Decending
        '
        Me.mnuText_Sorting_Decending.Image = My.Resources.Resources.sort_az_descending
        Me.mnuText_Sorting_Decending.Name = "mnuText_Sorting_Decending"
        Me.mnuText_Sorting_Decending.Size = New System.Drawing.Size(131, 22)
        Me.mnuText_Sorting_Decending.Text = "Decending"
        '
        'mnuText_Other
        '
        Me.mnuText_Other.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuText_Other_RemoveDuplicates})
        Me.mnuText_Other.Name = "mnuText_Other"
        Me.mnuText_Other.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Other.Text = "Other"
        '
        'mnuText_Other_RemoveDuplicates
        '
        Me.mnuText_Other_RemoveDuplicates.Image = My.Resources.Resources.copy
        Me.mnuText_Other_RemoveDuplicates.Name = "mnuText_Other_RemoveDuplicates"
        Me.mnuText_Other_RemoveDuplicates.Size = New System.Drawing.Size(175, 22)
        Me.mnuText_Other_RemoveDuplicates.Text = "Remove Duplicates"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(132, 6)
        '
        'mnuText_Generate
        '
        Me.mnuText_Generate.Name = "mnuText_Generate"
        Me.mnuText_Generate.Size = New System.Drawing.Size(135, 22)
        Me.mnuText_Generate.Text = "Generate"
        '
        'mnuTools
        '
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuWindow
        '
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(63, 20)
        Me.mnuWindow.Text = "Window"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_CheckForUpdate, Me.ToolStripSeparator11, Me.mnuHelp_OnTheWeb, Me.ToolStripSeparator20, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelp_CheckForUpdate
        '
        Me.mnuHelp_CheckForUpdate.Image = My.Resources.Resources.refresh
        Me.mnuHelp_CheckForUpdate.Name = "mnuHelp_CheckForUpdate"
        Me.mnuHelp_CheckForUpdate.Size = New System.Drawing.Size(175, 22)
        Me.mnuHelp_CheckForUpdate.Text = "Check for Update..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(172, 6)
        '
        'mnuHelp_OnTheWeb
        '
        Me.mnuHelp_OnTheWeb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_OnTheWeb_TextForgeSupport, Me.mnuHelp_OnTheWeb_TextForge, Me.ToolStripSeparator21, Me.mnuHelp_OnTheWeb_Author, Me.mnuHelp_OnTheWeb_MoreSoftware})
        Me.mnuHelp_OnTheWeb.Name = "mnuHelp_OnTheWeb"
        Me.mnuHelp_OnTheWeb.Size = New System.Drawing.Size(175, 22)
        Me.mnuHelp_OnTheWeb.Text = "On the Web"
        '
        'mnuHelp_OnTheWeb_TextForgeSupport
        '
        Me.mnuHelp_OnTheWeb_TextForgeSupport.Image = My.Resources.Resources.first_aid_box
        Me.mnuHelp_OnTheWeb_TextForgeSupport.Name = "mnuHelp_OnTheWeb_TextForgeSupport"
        Me.mnuHelp_OnTheWeb_TextForgeSupport.Size = New System.Drawing.Size(177, 22)
        Me.mnuHelp_OnTheWeb_TextForgeSupport.Text = "textForge Support..."
        '
        'mnuHelp_OnTheWeb_TextForge
        '
        Me.mnuHelp_OnTheWeb_TextForge.Name = "mnuHelp_OnTheWeb_TextForge"
        Me.mnuHelp_OnTheWeb_TextForge.Size = New System.Drawing.Size(177, 22)
        Me.mnuHelp_OnTheWeb_TextForge.Text = "textForge..."
        '
        'mnuHelp_OnTheWeb_Author
        '
        Me.mnuHelp_OnTheWeb_Author.Image = My.Resources.Resources.user
        Me.mnuHelp_OnTheWeb_Author.Name = "mnuHelp_OnTheWeb_Author"
        Me.mnuHelp_OnTheWeb_Author.Size = New System.Drawing.Size(177, 22)
        Me.mnuHelp_OnTheWeb_Author.Text = "Author..."
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(174, 6)
        '
        'mnuHelp_OnTheWeb_MoreSoftware
        '
        Me.mnuHelp_OnTheWeb_MoreSoftware.Image = My.Resources.Resources.box_tall
        Me.mnuHelp_OnTheWeb_MoreSoftware.Name = "mnuHelp_OnTheWeb_MoreSoftware"
        Me.mnuHelp_OnTheWeb_MoreSoftware.Size = New System.Drawing.Size(177, 22)
        Me.mnuHelp_OnTheWeb_MoreSoftware.Text = "More Software..."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(172, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Image = My.Resources.Resources.about
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(175, 22)
        Me.mnuHelp_About.Text = "About"
        '
        'tbrFile
        '
        Me.tbrFile.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrFile_New, Me.tbrFile_Open, Me.tbrFile_Save, Me.tbrFile_Close})
        Me.tbrFile.Location = New System.Drawing.Point(3, 24)
        Me.tbrFile.Name = "tbrFile"
        Me.tbrFile.Size = New System.Drawing.Size(104, 25)
        Me.tbrFile.TabIndex = 0
        '
        'tbrFile_New
        '
        Me.tbrFile_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFile_New.Image = My.Resources.Resources.document_plain_new
        Me.tbrFile_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFile_New.Name = "tbrFile_New"
        Me.tbrFile_New.Size = New System.Drawing.Size(23, 22)
        Me.tbrFile_New.Text = "New Document"
        '
        'tbrFile_Open
        '
        Me.tbrFile_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFile_Open.Image = My.Resources.Resources.folder_document
        Me.tbrFile_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFile_Open.Name = "tbrFile_Open"
        Me.tbrFile_Open.Size = New System.Drawing.Size(23, 22)
        Me.tbrFile_Open.Text = "Open Document"
        '
        'tbrFile_Save
        '
        Me.tbrFile_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFile_Save.Image = My.Resources.Resources.floppy_disk
        Me.tbrFile_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFile_Save.Name = "tbrFile_Save"
        Me.tbrFile_Save.Size = New System.Drawing.Size(23, 22)
        Me.tbrFile_Save.Text = "Save Document"
        '
        'tbrFile_Close
        '
        Me.tbrFile_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFile_Close.Image = My.Resources.Resources.folder_closed
        Me.tbrFile_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFile_Close.Name = "tbrFile_Close"
        Me.tbrFile_Close.Size = New System.Drawing.Size(23, 22)
        Me.tbrFile_Close.Text = "Close Document"
        '
        'tbrText
        '
        Me.tbrText.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrText_JustifyLeft, Me.tbrText_JustfiyCentre, Me.tbrText_JustifyRight, Me.tbrText_JustifyFill, Me.ToolStripSeparator6, Me.tbrText_SortDecending, Me.tbrText_SortAscending})
        Me.tbrText.Location = New System.Drawing.Point(107, 24)
        Me.tbrText.Name = "tbrText"
        Me.tbrText.Size = New System.Drawing.Size(156, 25)
        Me.tbrText.TabIndex = 0
        '
        'tbrText_JustifyLeft
        '
        Me.tbrText_JustifyLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_JustifyLeft.Image = My.Resources.Resources.text_align_left
        Me.tbrText_JustifyLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_JustifyLeft.Name = "tbrText_JustifyLeft"
        Me.tbrText_JustifyLeft.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_JustifyLeft.Text = "Justify Left"
        '
        'tbrText_JustfiyCentre
        '
        Me.tbrText_JustfiyCentre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_JustfiyCentre.Image = My.Resources.Resources.text_align_center
        Me.tbrText_JustfiyCentre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_JustfiyCentre.Name = "tbrText_JustfiyCentre"
        Me.tbrText_JustfiyCentre.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_JustfiyCentre.Text = "Justify Centre"
        '
        'tbrText_JustifyRight
        '
        Me.tbrText_JustifyRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_JustifyRight.Image = My.Resources.Resources.text_align_right
        Me.tbrText_JustifyRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_JustifyRight.Name = "tbrText_JustifyRight"
        Me.tbrText_JustifyRight.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_JustifyRight.Text = "Justify Right"
        '
        'tbrText_JustifyFill
        '
        Me.tbrText_JustifyFill.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_JustifyFill.Image = My.Resources.Resources.text_align_justified
        Me.tbrText_JustifyFill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_JustifyFill.Name = "tbrText_JustifyFill"
        Me.tbrText_JustifyFill.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_JustifyFill.Text = "Justify Fill"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tbrText_SortDecending
        '
        Me.tbrText_SortDecending.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_SortDecending.Image = My.Resources.Resources.sort_az_descending
        Me.tbrText_SortDecending.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_SortDecending.Name = "tbrText_SortDecending"
        Me.tbrText_SortDecending.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_SortDecending.Text = "Sort Decending"
        '
        'tbrText_SortAscending
        '
        Me.tbrText_SortAscending.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrText_SortAscending.Image = My.Resources.Resources.sort_az_ascending
        Me.tbrText_SortAscending.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrText_SortAscending.Name = "tbrText_SortAscending"
        Me.tbrText_SortAscending.Size = New System.Drawing.Size(23, 22)
        Me.tbrText_SortAscending.Text = "Sort Ascending"
        '
        'tbrDocument
        '
        Me.tbrDocument.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrDocument.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrDocument_ColumnWidthLabel, Me.tbrDocument_ColumnWidth, Me.ToolStripSeparator2})
        Me.tbrDocument.Location = New System.Drawing.Point(15, 49)
        Me.tbrDocument.Name = "tbrDocument"
        Me.tbrDocument.Size = New System.Drawing.Size(135, 25)
        Me.tbrDocument.TabIndex = 0
        '
        'tbrDocument_ColumnWidthLabel
        '
        Me.tbrDocument_ColumnWidthLabel.Name = "tbrDocument_ColumnWidthLabel"
        Me.tbrDocument_ColumnWidthLabel.Size = New System.Drawing.Size(85, 22)
        Me.tbrDocument_ColumnWidthLabel.Text = "Column Width"
        '
        'tbrDocument_ColumnWidth
        '
        Me.tbrDocument_ColumnWidth.Name = "tbrDocument_ColumnWidth"
        Me.tbrDocument_ColumnWidth.ShortcutsEnabled = False
        Me.tbrDocument_ColumnWidth.Size = New System.Drawing.Size(30, 25)
        Me.tbrDocument_ColumnWidth.Text = "80"
        Me.tbrDocument_ColumnWidth.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbrScheme
        '
        Me.tbrScheme.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrScheme.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrScheme_Selected})
        Me.tbrScheme.Location = New System.Drawing.Point(3, 74)
        Me.tbrScheme.Name = "tbrScheme"
        Me.tbrScheme.Size = New System.Drawing.Size(135, 25)
        Me.tbrScheme.TabIndex = 1
        '
        'tbrScheme_Selected
        '
        Me.tbrScheme_Selected.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tbrScheme_Selected.Name = "tbrScheme_Selected"
        Me.tbrScheme_Selected.Size = New System.Drawing.Size(121, 25)
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "All Files (*.*)|*.*"
        Me.dlgOpen.Multiselect = True
        '
        'dlgSave
        '
        Me.dlgSave.Filter = "All Files (*.*)|*.*"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 509)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Textinator"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ctxDocuments.ResumeLayout(False)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.tbrFile.ResumeLayout(False)
        Me.tbrFile.PerformLayout()
        Me.tbrText.ResumeLayout(False)
        Me.tbrText.PerformLayout()
        Me.tbrDocument.ResumeLayout(False)
        Me.tbrDocument.PerformLayout()
        Me.tbrScheme.ResumeLayout(False)
        Me.tbrScheme.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
