Imports TextForge.Main.Common

Imports VellaZa.Suite.FileSystem
Imports VellaZa.Suite.Win32

Namespace Document
''' <summary>
''' Controls access to general document functions.
''' </summary>
Friend Class Handler

#Region "Fields"

    ''' <summary>
    ''' Contains a reference to the active or current document in the main editor space.
    ''' </summary>
    Private Shared _current As Types.Document
    ''' <summary>
    ''' Is used to check to see if the current line length has changed when we paint.
    ''' </summary>
    Private Shared OldLineLength As Integer

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets or sets the current document object.
    ''' </summary>
    ''' <value>Reference to the active document object.</value>
    Public Shared Property Current() As Main.Types.Document
        Get
            Return _current
        End Get
        Set(ByVal value As Main.Types.Document)
            ' we don't want to make it the current if it's already the current.
            If value Is _current Then Return
            ' deregister events for the old document.
            If _current IsNot Nothing Then
                ' The drag, key, text, selection and paint handlers read Current rather than the
                ' sender, so the old document's editor must be unhooked or its events would report
                ' against the new document.
                RemoveHandler _current.Scintilla.DragEnter, AddressOf Scintilla_DragEnter
                RemoveHandler _current.Scintilla.DragOver, AddressOf Scintilla_DragOver
                RemoveHandler _current.Scintilla.DragDrop, AddressOf Scintilla_DragDrop
                RemoveHandler _current.Scintilla.GiveFeedback, AddressOf Scintilla_GiveFeedback
                RemoveHandler _current.Scintilla.KeyDown, AddressOf Scintilla_KeyDown
                RemoveHandler _current.Scintilla.KeyUp, AddressOf Scintilla_KeyUp
                RemoveHandler _current.Scintilla.TextChanged, AddressOf Scintilla_TextChanged
                RemoveHandler _current.Scintilla.SelectionChanged, AddressOf Scintilla_SelectionChanged
                RemoveHandler _current.Scintilla.Paint, AddressOf Scintilla_Paint
            End If
            ' register events for the new document.
            If value IsNot Nothing Then
                ' Only one Scintilla is hooked at a time. The early return above keeps a document
                ' from being hooked twice when it is set as current again.
                AddHandler value.Scintilla.DragEnter, AddressOf Scintilla_DragEnter
                AddHandler value.Scintilla.DragOver, AddressOf Scintilla_DragOver
                AddHandler value.Scintilla.DragDrop, AddressOf Scintilla_DragDrop
                AddHandler value.Scintilla.GiveFeedback, AddressOf Scintilla_GiveFeedback
                AddHandler value.Scintilla.KeyDown, AddressOf Scintilla_KeyDown
                AddHandler value.Scintilla.KeyUp, AddressOf Scintilla_KeyUp
                AddHandler value.Scintilla.TextChanged, AddressOf Scintilla_TextChanged
                AddHandler value.Scintilla.SelectionChanged, AddressOf Scintilla_SelectionChanged
                AddHandler value.Scintilla.Paint, AddressOf Scintilla_Paint
            End If

            ' set the current document.
            _current = value

            ' ensure everything is in the correct state.
            If value IsNot Nothing Then
                ' change the checked window in the menu.
                Dim _item As ToolStripItem
                ' Only ToolStripMenuItem entries are touched, so any other item in the window menu
                ' is skipped. Exactly the new document's item ends up checked.
                For Each _item In Common.Forms.Main.mnuWindow.DropDownItems
                    If TypeOf _item Is ToolStripMenuItem Then CType(_item, ToolStripMenuItem).Checked = (_item Is value.MenuItem)
                Next
                ' select the tab for the document.
                Common.Forms.Main.tabDocuments.SelectedTab = value.TabPage
            End If

            ' This also runs when value is Nothing, so closing the last document still disables
            ' the scheme controls.
            UpdateInterfaceForDocument()

        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Creates a new document object and sets it as the current document.
    ''' </summary>
    ''' <returns>Reference to the new document object created.</returns>
    Friend Shared Function NewDocument() As Types.Document
        ' initiate a new document object.
        Dim _document As New Types.Document
        ' The Scintilla control must exist before AddDocumentToEditor, which adds it to the tab
        ' page and docks it.
        _document.Scintilla = New ScintillaNet.Scintilla
        ' setup the syntax colourings etc. for the new scintilla window.
        Settings.SetupScintilla(_document.Scintilla)
        ' setup the container work for the new document.
        AddDocumentToEditor(_document)
        ' set the new document as current.
        Current() = _document
        ' return reference of new document.
        Return _document
    End Function

    ''' <summary>
    ''' Closes the document in the argument, or if null, closes the current document.
    ''' </summary>
    ''' <param name="document">Reference to a document to close.</param>
    Friend Shared Sub Close(Optional ByRef document As Types.Document = Nothing)
        ' if no document to close specified, close current document.
        If document Is Nothing Then
            ' ensure we have a current document.
            If Current() Is Nothing Then Exit Sub
            ' set the document to close to the current document.
            document = Current()
        End If

        ' deregister from events.
        RemoveHandler document.MenuItem.Click, AddressOf mnuWindow_Click
        ' remove menu item for document.
        Common.Forms.Main.mnuWindow.DropDownItems.Remove(document.MenuItem)
        ' Mono keeps a removed item's shortcut in force, so it is cleared.
        document.MenuItem.ShortcutKeys = Keys.None

        ' remove the scintilla editor control.
        document.TabPage.Controls.Remove(document.Scintilla)
        ' destroy the scintilla control.
        document.Scintilla.Dispose()
        ' remove the tab page object.
        Common.Forms.Main.tabDocuments.TabPages.Remove(document.TabPage)
        ' destroy document object.
        document = Nothing
        ' reorder the keyboard shortcuts.
        RecalculateKeyboardShortcuts()
    End Sub

    ''' <summary>
    ''' Loads the specified fileName into the main editor.
    ''' </summary>
    ''' <param name="fileName">Full, absolute path to the document to open.</param>
    ''' <returns>Reference to the new Document object</returns>
    Friend Shared Function Load(ByVal fileName As String) As Types.Document

        ' attempt to find the document specified by filename.
        Dim _document As Types.Document = FindByFilename(fileName)
        ' if the document has already been loaded, then exit.
        If _document IsNot Nothing Then
            ' set the current open document as the current and quit.
            Current = _document
            ' When the file is already open, the caller gets Nothing rather than the open
            ' document, which is made current instead.
            Return Nothing
        End If

        ' setup the new editor.
        _document = NewDocument()
        ' set the default file setting.
        _document.FileName = fileName
        ' load the current contents of the file.
        _document.Scintilla.Text = File.Input.FileToString(fileName)
        ' change the tab label.
        _document.TabPage.Text = System.IO.Path.GetFileName(fileName)
        ' set the correct tab icon.
        _document.TabPage.ImageIndex = Gui.FileIconsManager.GetIcon(fileName, Shell32.FileIcon.SHGetFileInfoConstants.Large)
        ' change the window label.
        _document.MenuItem.Text = _document.TabPage.Text
        ' set the correct icon for the window.
        _document.MenuItem.Image = Gui.FileIconsManager.ImageList.Images(_document.TabPage.ImageIndex)
        ' clear the undo/redo buffer.
        _document.Scintilla.UndoRedo.EmptyUndoBuffer()
        ' return the new document reference.
        Return _document
    End Function

    ''' <summary>
    ''' Reloads the current or specified document from its file, dropping the edits. A document
    ''' with no file is left as it is.
    ''' </summary>
    ''' <param name="document">Optional reference to a document.</param>
    Friend Shared Sub Revert(Optional ByVal document As Types.Document = Nothing)
        If document Is Nothing Then document = Current()
        If document Is Nothing OrElse document.FileName Is Nothing Then Exit Sub

        document.Scintilla.Text = File.Input.FileToString(document.FileName)
        document.Scintilla.UndoRedo.EmptyUndoBuffer()
    End Sub

    ''' <summary>
    ''' Saves the current or specified document to the default filename path.  If no default filename
    ''' is specified, attempts to save it under a new name.
    ''' </summary>
    ''' <param name="document">Reference to a document.</param>
    ''' <returns>Returns true if saved successfully, which could even be using SaveAs if no default name exists yet.</returns>
    Friend Shared Function Save(Optional ByVal document As Types.Document = Nothing) As Boolean
        ' if no document specified, save current.
        If document Is Nothing Then document = Current()
        ' ensure we have something to save.
        If document Is Nothing Then Return False

        ' if file requires name set, use save as instead.
        If document.FileName Is Nothing AndAlso Not SaveAs(document) Then Return False

        ' SaveAs only records the chosen name, so a first save writes here using that new
        ' FileName.
        If File.Output.StringToFile(document.FileName, document.Scintilla.Text) Then
            ' Tab and menu text are refreshed only after a successful write, because SaveAs may
            ' have just changed the name.
            document.TabPage.Text = System.IO.Path.GetFileName(document.FileName)
            document.MenuItem.Text = document.TabPage.Text

            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Presents the current or specified document to the Save dialog, allowing a different 
    ''' filename or path to be specified.
    ''' </summary>
    ''' <param name="document">Reference to a document.</param>
    ''' <returns>Returns true if save continued, otherwise false.</returns>
    Friend Shared Function SaveAs(Optional ByVal document As Types.Document = Nothing) As Boolean
        ' This only records the chosen name. Save writes the file afterwards when it called this
        ' for an unnamed document.
        If document Is Nothing Then document = Current
        If document Is Nothing Then Return False

        ' update the title.
        Common.Forms.Main.dlgSave.Title = "Save current document..."

        ' ask the user for a file.
        If Common.Forms.Main.dlgSave.ShowDialog(Common.Forms.Main) = Windows.Forms.DialogResult.OK Then
            ' save the new filename
            document.FileName = Common.Forms.Main.dlgSave.FileName
            ' do the actual saving ...
            Return True
        Else
            ' Cancelling leaves FileName unchanged, so an unnamed document stays unnamed.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Presents the current or specified document to the Save dialog, allowing a different 
    ''' filename to provide a copy of the file, without modifying any other settings in 
    ''' regards to what is open, or what files have been saved.
    ''' </summary>
    ''' <param name="document">Optional reference to a document.</param>
    ''' <returns>Returns true if save continued, otherwise false.</returns>
    Friend Shared Function SaveCopy(Optional ByVal document As Types.Document = Nothing) As Boolean
        ' This writes straight to the chosen path and never changes FileName, the tab text or the
        ' menu text.
        If document Is Nothing Then document = Current
        If document Is Nothing Then Return False

        ' update the title.
        Common.Forms.Main.dlgSave.Title = "Save a copy of the current document..."

        ' ask the user for a file.
        If Common.Forms.Main.dlgSave.ShowDialog(Common.Forms.Main) = Windows.Forms.DialogResult.OK Then
            ' do the actual saving ...
            Return File.Output.StringToFile(Common.Forms.Main.dlgSave.FileName, document.Scintilla.Text)
        Else
            ' Cancelling writes nothing.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Updates the editor interface for changes of documents, or the state of documents.  This includes the toolbar set of buttons, 
    ''' windows menu, file menu, tooltips, labels, and statusbar.
    ''' </summary>
    Friend Shared Sub UpdateInterfaceForDocument()
        ' ensure that we should actually be processing this information.
        If Current() Is Nothing Then
            ' disable certain settings.
            Gui.DisplayActiveLanguage(Nothing)
            ' The scheme selector is disabled whenever there is no current document.
            Common.Forms.Main.tbrScheme_Selected.Enabled = False
            Exit Sub
        End If

        ' enable certain settings.
        Common.Forms.Main.tbrScheme_Selected.Enabled = True

        ' display the current schemes status.
        If Current.Scheme Is Nothing Then
            ' Nothing is passed both when there is no document and when the document has no
            ' scheme, so both show the same way.
            Gui.DisplayActiveLanguage(Nothing)
        Else
            Gui.DisplayActiveLanguage(Current.Scheme)
        End If

    End Sub

    ''' <summary>
    ''' Returns a reference to a document that matched the specified file.
    ''' </summary>
    ''' <param name="fileName">Path to file that must match.</param>
    ''' <returns></returns>
    Friend Shared Function FindByFilename(ByVal fileName As String) As Types.Document
        ' get a reference to the editor.
        Dim _document As Types.Document
        ' loop through each tab to see if the file is open.
        Dim _page As TabPage
        ' Each tab's Tag holds its Document, set in AddDocumentToEditor. Untitled documents have
        ' no FileName and never match. The match ignores case but compares the path text as given,
        ' so two spellings of one path do not match.
        For Each _page In Common.Forms.Main.tabDocuments.TabPages
            ' get a reference to the document - its FileName property will be
            ' populated if the document has been saved or opened from a file.
            _document = _page.Tag
            ' if the document filename is not empty and matches the filename
            ' provided, then exit as we found an editor that matches the file.
            If Not _document.FileName Is Nothing AndAlso _
                _document.FileName.ToLower() = fileName.ToLower() Then
                Return _document
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Provides standard interface functionality for loading a new document object.
    ''' </summary>
    ''' <param name="document">Reference to a Document object.</param>
    Private Shared Sub AddDocumentToEditor(ByRef document As Types.Document)
        ' initialise the tab page.
        document.TabPage = New TabPage("<new>")
        ' link the document and page objects.
        document.TabPage.Tag = document
        ' add scintilla to the page.
        document.TabPage.Controls.Add(document.Scintilla)
        ' dock the scintilla control to the edges of the page.
        document.Scintilla.Dock = System.Windows.Forms.DockStyle.Fill
        ' add the page to the main document container.
        Common.Forms.Main.tabDocuments.TabPages.Add(document.TabPage)

        ' setup the new window menu item.
        ' It is added with a shortcut, as Mono only takes up the shortcuts of items added with one;
        ' RecalculateKeyboardShortcuts then sets the right one.
        document.MenuItem = New ToolStripMenuItem(document.TabPage.Text) With {.Tag = document, .ShortcutKeys = Keys.Control Or Keys.D9}
        ' The item is added before renumbering, so the new document gets the next free Ctrl+digit.
        Common.Forms.Main.mnuWindow.DropDownItems.Add(document.MenuItem)
        RecalculateKeyboardShortcuts()

        ' register additional events.
        AddHandler document.MenuItem.Click, AddressOf mnuWindow_Click
    End Sub

    ''' <summary>
    ''' Re-evaluates the shortcut keys (Ctrl+1/2/3 etc.) based on the order of open documents.
    ''' </summary>
    Private Shared Sub RecalculateKeyboardShortcuts()
        ' set the first shortcut key to be Ctrl+1
        Dim _shortcutDigit As Integer = AscW("1")
        ' loop through the menu items.
        For Each _object As Object In Common.Forms.Main.mnuWindow.DropDownItems
            ' check only the menus that are associated with a window.
            If TypeOf _object Is ToolStripMenuItem Then
                ' Every ToolStripMenuItem in the window menu must carry a Document in its Tag.
                ' Only these items use up a digit.
                Dim _menu As ToolStripMenuItem = _object
                ' get the window.
                Dim _document As Types.Document = _menu.Tag
                ' set the hotkey - as this happens for every editor
                ' added, then we just set it in order of appearance and
                ' remove it for any beyond the ninth.
                If _shortcutDigit < (AscW("9") + 1) Then
                    ' Keys.D1 to Keys.D9 share the character codes of "1" to "9", so OR-ing the
                    ' code with Control gives Ctrl+digit. For example, the third document gets
                    ' Ctrl+3.
                    _document.MenuItem.ShortcutKeys = Keys.Control Or _shortcutDigit
                Else
                    ' From the tenth window item on, no shortcut is assigned.
                    _document.MenuItem.ShortcutKeys = Keys.None
                End If
                ' increment shortcut digit by 1.
                _shortcutDigit += 1
            End If
        Next
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Processes menu click events to safely switch between documents by setting the current property.
    ''' </summary>
    Private Shared Sub mnuWindow_Click(ByVal [sender] As Object, ByVal e As EventArgs)
        ' loop through the menu items - try to find one that has a reference to a
        ' document object.
        For Each _object As ToolStripItem In Common.Forms.Main.mnuWindow.DropDownItems
            ' if the object is not a menu item, skip to next item.
            If TypeOf _object Is ToolStripMenuItem AndAlso _
                _object Is CType([sender], ToolStripMenuItem) Then
                ' set the active document by using the tag component of the menu
                ' as contains the document object reference.
                Current = CType(CType([sender], ToolStripMenuItem).Tag, Types.Document)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Processes a key-down event, toggling clipboard ring visibility
    ''' </summary>
    Private Shared Sub Scintilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' if the control key is pressed, show the clipboard ring.
        Common.Forms.Main.tssClipboardMode.Visible = e.Control
    End Sub

    ''' <summary>
    ''' Processes a key-up event, toggling clipboard ring visibility
    ''' </summary>
    Private Shared Sub Scintilla_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' if the control key is released, hide the clipboard ring.
        Common.Forms.Main.tssClipboardMode.Visible = e.Control
    End Sub

    ''' <summary>
    ''' Processes an event to determine undo-continuance.
    ''' </summary>
    Private Shared Sub Scintilla_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Undo and Redo menu state follows the current editor after every text change.
        Common.Forms.Main.mnuEdit_Undo.Enabled = Current.Scintilla.UndoRedo.CanUndo
        Common.Forms.Main.mnuEdit_Redo.Enabled = Current.Scintilla.UndoRedo.CanRedo
    End Sub

    ''' <summary>
    ''' Processes an event to determine a change in selection, which determines the length of the selection.
    ''' </summary>
    Private Shared Sub Scintilla_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' "N0" adds group separators in the current culture, so 12345 shows as "12,345" in English
        ' cultures.
        Common.Gui.Status(Nothing, Nothing, "Selected Length: " & Current.Scintilla.Selection.Length.ToString("N0"))
    End Sub

    ''' <summary>
    ''' Processes an event when the scintilla control paints, which updates the line length shown on the status bar.
    ''' </summary>
    Private Shared Sub Scintilla_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Paint fires often, so the status bar is updated only when the caret line length differs
        ' from OldLineLength. OldLineLength is shared by all documents.
        If Current.Scintilla.Lines(Current.Scintilla.Caret.LineNumber).Length = OldLineLength Then Return
        OldLineLength = Current.Scintilla.Lines(Current.Scintilla.Caret.LineNumber).Length
        ' A CRLF ending is not counted, so "abc" plus CRLF (length 5) shows as 3. Any other line
        ' ending is still counted.
        If Current.Scintilla.Lines(Current.Scintilla.Caret.LineNumber).Text.Contains(vbCrLf) Then OldLineLength -= 2
        Common.Gui.Status(Nothing, OldLineLength.ToString("N0"), Nothing)
    End Sub

    ''' <summary>
    ''' Occurs when the user drags the pointer into the boundaries of the associated Control while the DragDrop event is active.
    ''' </summary>
    Private Shared Sub Scintilla_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Console.WriteLine("DragEnter")
    End Sub

    ''' <summary>
    ''' Occurs when a drag-and-drop operation is completed.
    ''' </summary>
    Private Shared Sub Scintilla_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Console.WriteLine("DragDrop")
    End Sub

    ''' <summary>
    ''' Occurs when the user drags the pointer over the associated Control while the DragDrop event is active.
    ''' </summary>
    Private Shared Sub Scintilla_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Console.WriteLine("DragOver")
    End Sub

    ''' <summary>
    ''' Occurs during a drag operation, allowing feedback to be given to the user.
    ''' </summary>
    Private Shared Sub Scintilla_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        Console.WriteLine("GiveFeedback")
    End Sub

#End Region

End Class 'Handler
End Namespace
