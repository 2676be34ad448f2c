Imports System.IO
Imports Xunit
Imports TextForge.Main

''' <summary>
''' The File menu, the file toolbar and opening files.
''' </summary>
<Collection("ui")>
Public Class FileTests

    ''' <summary>
    ''' The window starts with one document, so New from the menu and then from the toolbar makes
    ''' three, and the third one's window item is expected to take Ctrl+3 and be checked as the
    ''' current one.
    ''' </summary>
    <Fact>
    Public Sub NewAddsATabAndAWindowItemWithTheNextShortcut()
        Using main = Ui.Start()
            Ui.Click(main, "mnuFile_New")
            Ui.Click(main, "tbrFile_New")

            Assert.Equal(3, main.tabDocuments.TabPages.Count)
            Assert.Same(Document.Handler.Current.TabPage, main.tabDocuments.SelectedTab)
            Assert.Equal(Keys.Control Or Keys.D3, Document.Handler.Current.MenuItem.ShortcutKeys)
            Assert.True(Document.Handler.Current.MenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub OpenShowsTheFileWithItsIconAndSwitchesToAnOpenFile()
        Dim file As String = Ui.TempFile("notes.txt", "first" & vbCrLf & "second")
        Using main = Ui.Start()
            Dim opened = Document.Handler.Load(file)

            ' The loaded text holds CRLF, the first kind of break found, so Text gives it back
            ' with CRLF.
            Assert.Equal("first" & vbCrLf & "second", opened.Scintilla.Text)
            Assert.Equal("notes.txt", opened.TabPage.Text)
            Assert.Equal("notes.txt", opened.MenuItem.Text)
            Assert.True(opened.TabPage.ImageIndex >= 0)
            ' The window item's image is expected to be the size of the tab's icon in the shared
            ' image list.
            Assert.Equal(Common.Gui.FileIconsManager.ImageList.Images(opened.TabPage.ImageIndex).Size, opened.MenuItem.Image.Size)
            ' Setting Text pushes an undo step, so this holds only if the history is emptied once
            ' the file's text is set.
            Assert.False(opened.Scintilla.UndoRedo.CanUndo)

            ' A second file of the same kind shares the icon; an open file is switched to.
            Dim other = Document.Handler.Load(Ui.TempFile("other.txt", ""))
            Assert.Equal(opened.TabPage.ImageIndex, other.TabPage.ImageIndex)
            ' The same path in upper case is expected to count as the open file: Load returns
            ' Nothing and makes that document current instead of adding a tab, so the count stays
            ' three (the starting document, notes.txt and other.txt).
            Assert.Null(Document.Handler.Load(file.ToUpper()))
            Assert.Same(opened, Document.Handler.Current)
            Assert.Equal(3, main.tabDocuments.TabPages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SaveOfANewDocumentAsksForANameThenSavesThere()
        Dim file As String = Ui.TempFile("saved.txt")
        Using main = Ui.Start()
            Ui.Editor.Text = "typed"
            ' The answer is set before the click, because Save asks for a name while the document
            ' has none.
            Ui.WhenFileDialogOpens(file)
            Ui.Click(main, "mnuFile_Save")

            Assert.Equal("typed", IO.File.ReadAllText(file))
            Assert.Equal(file, Document.Handler.Current.FileName)
            Assert.Equal("saved.txt", Document.Handler.Current.TabPage.Text)

            ' Once named, Save writes without asking.
            Ui.Editor.Text = "again"
            Ui.Click(main, "tbrFile_Save")
            Assert.Equal("again", IO.File.ReadAllText(file))
        End Using
    End Sub

    <Fact>
    Public Sub SaveToAFolderThatIsMissingShowsTheError()
        Using main = Ui.Start()
            ' The path runs through a folder that is never created under the temp file's folder,
            ' so the write cannot succeed and the status bar is expected to report it.
            Ui.WhenFileDialogOpens(Path.Combine(Path.GetDirectoryName(Ui.TempFile("x")), "missing", "a.txt"))
            Ui.Click(main, "mnuFile_Save")

            Assert.Equal("There was an error saving the document to disk.", main.tssGeneral.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsWritesUnderTheNewName()
        Dim file As String = Ui.TempFile("old.txt", "old")
        Dim renamed As String = Path.Combine(Path.GetDirectoryName(file), "new.txt")
        Using main = Ui.Start()
            Document.Handler.Load(file)
            Ui.Editor.Text = "changed"
            Ui.WhenFileDialogOpens(renamed)
            ' Save As is expected to move the document to the new name and leave the old file's
            ' text as it was.
            Ui.Click(main, "mnuFile_SaveAs")

            Assert.Equal("changed", IO.File.ReadAllText(renamed))
            Assert.Equal("old", IO.File.ReadAllText(file))
            Assert.Equal("new.txt", Document.Handler.Current.TabPage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveCopyWritesACopyAndLeavesTheDocumentsName()
        Dim file As String = Ui.TempFile("original.txt", "text")
        Dim copy As String = Path.Combine(Path.GetDirectoryName(file), "copy.txt")
        Using main = Ui.Start()
            Document.Handler.Load(file)
            Ui.Editor.Text = "edited"
            Ui.WhenFileDialogOpens(copy)
            ' Unlike Save As, this writes the text elsewhere while the document keeps its own file
            ' name and tab text.
            Ui.Click(main, "mnuFile_SaveCopy")

            Assert.Equal("edited", IO.File.ReadAllText(copy))
            Assert.Equal("text", IO.File.ReadAllText(file))
            Assert.Equal(file, Document.Handler.Current.FileName)
            Assert.Equal("original.txt", Document.Handler.Current.TabPage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RevertReloadsTheFileAndLeavesANewDocumentAlone()
        Dim file As String = Ui.TempFile("revert.txt", "on disk")
        Using main = Ui.Start()
            Ui.Editor.Text = "unsaved"
            ' The first document has no file behind it, so Revert is expected to leave its text
            ' alone.
            Ui.Click(main, "mnuFile_Revert")
            Assert.Equal("unsaved", Ui.Editor.Text)

            Document.Handler.Load(file)
            Ui.Editor.Text = "edited"
            Ui.Click(main, "mnuFile_Revert")

            Assert.Equal("on disk", Ui.Editor.Text)
            ' Reverting sets the text anew, which pushes an undo step, so the history is expected
            ' to be emptied afterwards, as after opening.
            Assert.False(Ui.Editor.UndoRedo.CanUndo)
        End Using
    End Sub

    <Fact>
    Public Sub CloseRemovesTheCurrentDocument()
        Using main = Ui.Start()
            Dim first = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")
            ' Closing the new document is expected to make the first one current again, with one
            ' window item left.
            Ui.Click(main, "mnuFile_Close")

            Assert.Equal(1, main.tabDocuments.TabPages.Count)
            Assert.Equal(1, main.mnuWindow.DropDownItems.OfType(Of ToolStripMenuItem).Count)
            Assert.Same(first, Document.Handler.Current)

            ' With the last document closed there is no current document, and the scheme list is
            ' expected to be disabled.
            Ui.Click(main, "tbrFile_Close")
            Assert.Equal(0, main.tabDocuments.TabPages.Count)
            Assert.Null(Document.Handler.Current)
            Assert.False(main.tbrScheme_Selected.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Using main = Ui.Start()
            Ui.Click(main, "mnuFile_Exit")

            ' The form may be disposed or only hidden once Exit runs, and either is accepted.
            Assert.True(main.IsDisposed OrElse Not main.Visible)
        End Using
    End Sub

End Class
