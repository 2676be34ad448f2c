Imports Xunit
Imports TextForge.Main

''' <summary>
''' The main form as the program starts it.
''' </summary>
<Collection("ui")>
Public Class StartTests

    <Fact>
    Public Sub StartOpensOneNewDocumentAndFillsTheSchemeList()
        Using main = Ui.Start()
            Assert.Equal("textForge v1.0. : Alpha Release", main.Text)
            ' Start leaves exactly one tab, titled "<new>", with an empty editor.
            Assert.Equal(1, main.tabDocuments.TabPages.Count)
            Assert.Equal("<new>", main.tabDocuments.TabPages(0).Text)
            Assert.Equal("", Ui.Editor.Text)
            ' Plain Text first, then the scheme files but default.xml.
            Assert.Equal({"Plain Text", "VBScript", "XML"}, main.tbrScheme_Selected.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
            Assert.Equal("Plain Text", main.tbrScheme_Selected.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachToolbarButtonLiesInItsStripClearOfTheOthers()
        Using main = Ui.Start()
            ' Only the file and text strips are checked, and only their ToolStripButtons;
            ' separators and other kinds of item are skipped.
            For Each strip As ToolStrip In {main.tbrFile, main.tbrText}
                Dim buttons = strip.Items.OfType(Of ToolStripButton)().ToList()
                For Each button In buttons
                    ' The message carries the button's name and bounds, so a failure shows which
                    ' button lies outside its strip.
                    Assert.True(strip.ClientRectangle.Contains(button.Bounds), button.Name & " " & button.Bounds.ToString())
                    ' "other IsNot button" leaves the button itself out, since every rectangle
                    ' intersects itself.
                    Assert.DoesNotContain(buttons, Function(other) other IsNot button AndAlso other.Bounds.IntersectsWith(button.Bounds))
                Next
            Next
        End Using
    End Sub

End Class
