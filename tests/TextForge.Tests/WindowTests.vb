Imports Xunit
Imports TextForge.Main

''' <summary>
''' The Window menu, the document tabs, their context menu and the status bar.
''' </summary>
<Collection("ui")>
Public Class WindowTests

    <Fact>
    Public Sub TheWindowMenuAndTheTabsSwitchDocuments()
        Using main = Ui.Start()
            Dim first = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")
            Dim second = Document.Handler.Current

            ' MenuItem is the document's entry in the Window menu. Clicking it selects the
            ' document's tab and moves the check mark to it.
            first.MenuItem.PerformClick()
            Assert.Same(first, Document.Handler.Current)
            Assert.Same(first.TabPage, main.tabDocuments.SelectedTab)
            Assert.True(first.MenuItem.Checked)
            Assert.False(second.MenuItem.Checked)

            ' Changing SelectedTab raises the tab control's selection change; Pump lets the form's
            ' handler make that document current.
            main.tabDocuments.SelectedTab = second.TabPage
            Ui.Pump()
            Assert.Same(second, Document.Handler.Current)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingADocumentRenumbersTheShortcuts()
        Using main = Ui.Start()
            Dim first = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")
            Dim second = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")
            Dim third = Document.Handler.Current

            ' The document is closed through the handler directly, not through a menu.
            Document.Handler.Close(first)

            ' Shortcuts follow the order of the open documents: with the first closed, the second
            ' takes Ctrl+1 and the third Ctrl+2.
            Assert.Equal(Keys.Control Or Keys.D1, second.MenuItem.ShortcutKeys)
            Assert.Equal(Keys.Control Or Keys.D2, third.MenuItem.ShortcutKeys)

            ' The keys switch documents as they are numbered now.
            Ui.Shortcut(main, Keys.Control Or Keys.D1)
            Assert.Same(second, Document.Handler.Current)
            Ui.Shortcut(main, Keys.Control Or Keys.D2)
            Assert.Same(third, Document.Handler.Current)
        End Using
    End Sub

    <Fact>
    Public Sub TheTabContextMenuActsOnTheTabUnderTheMouse()
        Dim file As String = Ui.TempFile("under mouse.txt", "saved text")
        Using main = Ui.Start()
            ' The loaded file takes tab 1, after the starting "<new>" at tab 0. The next New adds
            ' tab 2 and becomes current.
            Dim underMouse = Document.Handler.Load(file)
            Ui.Click(main, "mnuFile_New")
            Dim current = Document.Handler.Current
            underMouse.Scintilla.Text = "changed text"

            ' A right mouse-down on tab 1 makes that tab the context menu's target, not the
            ' current document. The menu then shows the file's name and an icon.
            Ui.MouseDownOnTab(main, 1, MouseButtons.Right)
            Assert.Equal("under mouse.txt", main.ctxDocuments_Filename.Text)
            Assert.NotNull(main.ctxDocuments_Filename.Image)
            Ui.Click(main, "ctxDocuments_Save")
            ' Save wrote the changed text of the tab under the mouse, even though another document
            ' is current.
            Assert.Equal("changed text", IO.File.ReadAllText(file))

            ' The right mouse-down is repeated before each context action to aim it at tab 1
            ' again.
            Ui.MouseDownOnTab(main, 1, MouseButtons.Right)
            Ui.Click(main, "ctxDocuments_CopyFullPath")
            Assert.Equal(file, Clipboard.GetText())

            Ui.Click(main, "ctxDocuments_Close")
            Assert.Equal(2, main.tabDocuments.TabPages.Count)
            Assert.DoesNotContain(underMouse.TabPage, main.tabDocuments.TabPages.Cast(Of TabPage))
            ' Closing another tab leaves the current document current.
            Assert.Same(current, Document.Handler.Current)
        End Using
    End Sub

    <Fact>
    Public Sub OpenContainingFolderOfANewDocumentDoesNothing()
        Using main = Ui.Start()
            Ui.Click(main, "mnuFile_New")

            Ui.MouseDownOnTab(main, 1, MouseButtons.Right)
            Ui.Click(main, "ctxDocuments_OpenContainingFolder")

            ' A new document has no file, so the command must neither close the form nor remove a
            ' tab.
            Assert.True(main.Visible)
            Assert.Equal(2, main.tabDocuments.TabPages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AMiddleClickClosesTheTab()
        Using main = Ui.Start()
            Dim first = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")

            ' A middle mouse-down closes tab 0, the first document, even though the second is
            ' current.
            Ui.MouseDownOnTab(main, 0, MouseButtons.Middle)

            Assert.Equal(1, main.tabDocuments.TabPages.Count)
            Assert.DoesNotContain(first.TabPage, main.tabDocuments.TabPages.Cast(Of TabPage))
        End Using
    End Sub

    <Fact>
    Public Sub CloseAllButThisKeepsOnlyTheTabUnderTheMouse()
        Using main = Ui.Start()
            ' Four New documents plus the starting one make five tabs; index 2 is the third.
            For i As Integer = 1 To 4
                Ui.Click(main, "mnuFile_New")
            Next
            ' Each tab's Tag holds its Types.Document.
            Dim keep = CType(main.tabDocuments.TabPages(2).Tag, Types.Document)

            Ui.MouseDownOnTab(main, 2, MouseButtons.Right)
            Ui.Click(main, "ctxDocuments_CloseAllButThis")

            Assert.Equal(1, main.tabDocuments.TabPages.Count)
            Assert.Same(keep.TabPage, main.tabDocuments.TabPages(0))
            ' The one document left is renumbered to Ctrl+1.
            Assert.Equal(Keys.Control Or Keys.D1, keep.MenuItem.ShortcutKeys)
        End Using
    End Sub

    <Fact>
    Public Sub TheStatusBarShowsTheSelectedAndTheCaretLinesLength()
        Using main = Ui.Start()
            Ui.Editor.Text = "abcd" & vbCrLf & "ef"
            ' Offsets 1 to 3 select "bc", two characters, on the line "abcd", four characters
            ' long.
            Ui.Editor.Select(1, 2)
            Ui.Pump()

            Assert.Equal("Selected Length: 2", main.tssSelectionLength.Text)
            Assert.Equal("Line Length: 4", main.tssLineLength.Text)

            ' Offset 7 puts the caret on "f" of the second line with nothing selected, so the line
            ' length becomes 2. Invalidate and Pump give the editor a repaint before the status
            ' bar is read.
            Ui.Editor.Select(7, 0)
            Ui.Editor.Invalidate()
            Ui.Pump()
            Assert.Equal("Line Length: 2", main.tssLineLength.Text)
            Assert.Equal("Selected Length: 0", main.tssSelectionLength.Text)
        End Using
    End Sub

End Class
