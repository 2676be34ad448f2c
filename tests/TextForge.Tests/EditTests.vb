Imports Xunit
Imports TextForge.Main

''' <summary>
''' The Edit menu, on the editor that a new document holds.
''' </summary>
<Collection("ui")>
Public Class EditTests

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

            Ui.Click(main, "mnuEdit_Redo")
            Assert.Equal("a", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndDeleteActOnTheSelection()
        Using main = Ui.Start()
            Ui.Editor.Text = "one two"
            Ui.Editor.Select(4, 3)
            Ui.Click(main, "mnuEdit_Copy")
            Assert.Equal("two", Clipboard.GetText())
            Assert.Equal("one two", Ui.Editor.Text)

            Ui.Editor.Select(0, 4)
            Ui.Click(main, "mnuEdit_Cut")
            Assert.Equal("one ", Clipboard.GetText())
            Assert.Equal("two", Ui.Editor.Text)

            Ui.Editor.Select(3, 0)
            Ui.Click(main, "mnuEdit_Paste")
            Assert.Equal("twoone ", Ui.Editor.Text)

            Ui.Editor.Select(0, 3)
            Ui.Click(main, "mnuEdit_Delete")
            Assert.Equal("one ", Ui.Editor.Text)
        End Using
    End Sub

End Class
