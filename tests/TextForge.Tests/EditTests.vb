Imports Xunit
Imports TextForge.Main

''' <summary>
''' The Edit menu, on the editor that a new document holds.
''' </summary>
<Collection("ui")>
Public Class EditTests

    ''' <summary>
    ''' The assertions expect each typed character to be one undo step, as Record pushes the text
    ''' held before each change: "ab" undoes to "a" and then to the empty text.
    ''' </summary>
    <Fact>
    Public Sub ANewDocumentCanBeTypedIntoAndUndone()
        Using main = Ui.Start()
            Ui.Editor.Focus()
            Ui.Keys("type", "--delay", "20", "ab")
            Assert.Equal("ab", Ui.Editor.Text)
            Assert.True(main.mnuEdit_Undo.Enabled)

            Ui.Click(main, "mnuEdit_Undo")
            Assert.Equal("a", Ui.Editor.Text)
            Ui.Click(main, "mnuEdit_Undo")
            Assert.Equal("", Ui.Editor.Text)

            ' Redo pops the text that the last Undo pushed onto the redo stack, so it brings back
            ' "a"; any new change would clear that stack.
            Ui.Click(main, "mnuEdit_Redo")
            Assert.Equal("a", Ui.Editor.Text)

            ' A text job that changes nothing is still one step of its own.
            Ui.Click(main, "mnuText_Casing_Lower")
            ' Change pushes "a" although lowercasing leaves "a", so Undo pops that same "a"
            ' instead of the empty text pushed earlier.
            Ui.Click(main, "mnuEdit_Undo")
            Assert.Equal("a", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlZAndCtrlYInTheEditorUndoAndRedo()
        Using main = Ui.Start()
            Ui.Editor.Focus()
            Ui.Keys("type", "--delay", "20", "one")
            Ui.Keys("key", "Return")
            Ui.Keys("type", "--delay", "20", "two")

            ' OnKeyDown catches Ctrl+Z and Ctrl+Y and runs this history, so only "o" is undone,
            ' not the whole word.
            Ui.Keys("key", "ctrl+z")
            ' Inside, the break is kept as LF; Text gives it back as CRLF, the break in use until
            ' a text with another break is set.
            Assert.Equal("one" & vbCrLf & "tw", Ui.Editor.Text)
            Ui.Keys("key", "ctrl+y")
            Assert.Equal("one" & vbCrLf & "two", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndDeleteActOnTheSelection()
        Using main = Ui.Start()
            Ui.Editor.Text = "one two"
            ' With nothing selected, Copy and Cut leave the clipboard and the text alone.
            Clipboard.SetText("before")
            Ui.Editor.Select(2, 0)
            Ui.Click(main, "mnuEdit_Copy")
            Ui.Click(main, "mnuEdit_Cut")
            Assert.Equal("before", Clipboard.GetText())
            Assert.Equal("one two", Ui.Editor.Text)

            ' In "one two", start 4 and length 3 select "two".
            Ui.Editor.Select(4, 3)
            Ui.Click(main, "mnuEdit_Copy")
            Assert.Equal("two", Clipboard.GetText())
            Assert.Equal("one two", Ui.Editor.Text)

            Ui.Editor.Select(0, 4)
            Ui.Click(main, "mnuEdit_Cut")
            Assert.Equal("one ", Clipboard.GetText())
            Assert.Equal("two", Ui.Editor.Text)

            ' The caret at 3 is the end of "two", so the pasted "one " follows it.
            Ui.Editor.Select(3, 0)
            Ui.Click(main, "mnuEdit_Paste")
            Assert.Equal("twoone ", Ui.Editor.Text)

            ' Start 0 and length 3 select "two" in "twoone ", leaving "one ".
            Ui.Editor.Select(0, 3)
            Ui.Click(main, "mnuEdit_Delete")
            Assert.Equal("one ", Ui.Editor.Text)
        End Using
    End Sub

End Class
