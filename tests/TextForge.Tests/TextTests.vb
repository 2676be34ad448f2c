Imports Xunit
Imports TextForge.Main

''' <summary>
''' The Text menu's jobs and the text toolbar, through their menu items and buttons.
''' </summary>
<Collection("ui")>
Public Class TextTests

    ''' <summary>
    ''' The expected texts use CRLF breaks; the LF file test shows that a job's output comes back
    ''' with CRLF as well.
    ''' </summary>
    Private Const NL As String = vbCrLf

    ''' <summary>
    ''' Each row gives the Main property to click, the editor text before, and the text expected
    ''' after, all with nothing selected. Worked examples: "Man" is bytes 77, 97, 110, whose 24 bits
    ''' split into 19, 22, 5, 46, giving "TWFu". ToHex writes 10 as "a", unpadded, while binary pads
    ''' to 8 digits. A width of 10 makes right justification pad "abc" with 7 spaces and centring
    ''' put (10-2)\2 = 4 spaces before "ab". Ascending sort drops the empty line, while Indent
    ''' leaves it untabbed.
    ''' </summary>
    <Theory>
    <InlineData("mnuText_Casing_Alternate", "hello world", "hElLo WoRlD")>
    <InlineData("mnuText_Casing_CapitaliseInitial", "hello world", "Hello world")>
    <InlineData("mnuText_Casing_CapitaliseWords", "hello big world", "Hello Big World")>
    <InlineData("mnuText_Casing_Lower", "Hello", "hello")>
    <InlineData("mnuText_Casing_Upper", "Hello", "HELLO")>
    <InlineData("mnuText_Conversion_Cipher_Rot13", "Hello", "Uryyb")>
    <InlineData("mnuText_Conversion_Encoding_ToBase64", "Man", "TWFu")>
    <InlineData("mnuText_Conversion_Encoding_FromBase64", "TWFu", "Man")>
    <InlineData("mnuText_Conversion_Encoding_ToBinary", "AB", "01000001 01000010")>
    <InlineData("mnuText_Conversion_Encoding_FromBinary", "01000001 01000010", "AB")>
    <InlineData("mnuText_Conversion_Encoding_ToHex", "Hi" & vbLf, "48 69 a")>
    <InlineData("mnuText_Conversion_Encoding_FromHex", "48 69 a", "Hi" & vbLf)>
    <InlineData("mnuText_Conversion_Encoding_GetBytesAscii", "Hi", "{72, 105}")>
    <InlineData("mnuText_Conversion_Encoding_GetBytesUnicode", "Hi", "{72, 0, 105, 0}")>
    <InlineData("mnuText_Conversion_Encoding_GetBytesBigEndianUnicode", "Hi", "{0, 72, 0, 105}")>
    <InlineData("mnuText_Conversion_Encoding_GetBytesUtf8", "Hé", "{72, 195, 169}")>
    <InlineData("mnuText_Conversion_Hashing_MD5", "abc", "CE1473CF80C6B3FDA8E3DFC006ADC315")>
    <InlineData("mnuText_Conversion_HTML_UrlEncode", "a b&c", "a+b%26c")>
    <InlineData("mnuText_Conversion_HTML_UrlDecode", "a+b%26c", "a b&c")>
    <InlineData("mnuText_Conversion_HTML_HtmlEncode", "<a>&", "&lt;a&gt;&amp;")>
    <InlineData("mnuText_Conversion_HTML_HtmlDecode", "&lt;a&gt;&amp;", "<a>&")>
    <InlineData("mnuText_Conversion_HTML_HtmlPathEncode", "a b/c", "a%20b/c")>
    <InlineData("mnuText_Indentation_Indent", "a" & NL & NL & "b", vbTab & "a" & NL & NL & vbTab & "b")>
    <InlineData("mnuText_Indentation_Unindent", vbTab & vbTab & "a" & NL & "  b", vbTab & "a" & NL & "b")>
    <InlineData("mnuText_Ordering_Reverse", "a" & NL & "b" & NL & "c", "c" & NL & "b" & NL & "a")>
    <InlineData("mnuText_Paragraph_JustifyLeft", "   a   b", "a b")>
    <InlineData("mnuText_Paragraph_JustifyRight", "  abc", "       abc")>
    <InlineData("mnuText_Paragraph_JustifyCentre", "ab", "    ab")>
    <InlineData("mnuText_Paragraph_JustifyFill", "abcd e" & NL & "abcd e" & NL & "abcd e" & NL & "abcd e", "abcd     e" & NL & "abcd     e" & NL & "abcd     e" & NL & "abcd     e")>
    <InlineData("mnuText_Paragraph_RemoveLinebreaks", "a" & NL & "b", "a b")>
    <InlineData("mnuText_Sorting_Ascending", "b" & NL & "a" & NL & NL & "c", "a" & NL & "b" & NL & "c")>
    <InlineData("mnuText_Sorting_Decending", "b" & NL & "a" & NL & "c", "c" & NL & "b" & NL & "a")>
    <InlineData("mnuText_Other_RemoveDuplicates", "a" & NL & "b" & NL & "a", "a" & NL & "b")>
    <InlineData("tbrText_JustifyLeft", " a", "a")>
    <InlineData("tbrText_JustifyRight", "abc", "       abc")>
    <InlineData("tbrText_JustfiyCentre", "ab", "    ab")>
    <InlineData("tbrText_JustifyFill", "ab cd ef", "ab  cd  ef")>
    <InlineData("tbrText_SortAscending", "b" & NL & "a", "a" & NL & "b")>
    <InlineData("tbrText_SortDecending", "a" & NL & "b", "b" & NL & "a")>
    Public Sub ATextJobWithNothingSelectedActsOnTheWholeDocument(ByVal item As String, ByVal text As String, ByVal expected As String)
        Using main = Ui.Start()
            ' Justification uses the width in the Column Width box.
            main.tbrDocument_ColumnWidth.Text = "10"
            ' The text is set after the width, so the job reads the width of 10.
            Ui.Editor.Text = text
            Ui.Click(main, item)

            Assert.Equal(expected, Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RandomCaseKeepsTheLetters()
        Using main = Ui.Start()
            Ui.Editor.Text = "random case"
            Ui.Click(main, "mnuText_Casing_Random")

            ' The case of each letter is unpredictable, so only the letters are compared, by
            ' lowering them.
            Assert.Equal("random case", Ui.Editor.Text.ToLower())
        End Using
    End Sub

    <Fact>
    Public Sub ATextJobOnAFileWithLfLineBreaksKeepsItsLines()
        ' The file uses LF breaks and ends with one. The sorted result keeps both "apple" lines,
        ' has CRLF breaks and has no empty last line.
        Dim file As String = Ui.TempFile("fruit.txt", "banana" & vbLf & "apple" & vbLf & "cherry" & vbLf & "apple" & vbLf)
        Using main = Ui.Start()
            ' Armed before the click, because the Open dialog is modal and blocks Ui.Click.
            Ui.WhenFileDialogOpens(file, "Open")
            Ui.Click(main, "mnuFile_Open")
            Ui.Click(main, "mnuText_Sorting_Ascending")

            Assert.Equal("apple" & NL & "apple" & NL & "banana" & NL & "cherry", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ATextJobActsOnTheSelectionWhenThereIsOne()
        Using main = Ui.Start()
            Ui.Editor.Text = "abc" & NL & "def"
            Ui.Editor.Select(4, 3)
            Ui.Click(main, "mnuText_Casing_Upper")

            Assert.Equal("abc" & NL & "DEF", Ui.Editor.Text)
            ' The job replaces the selected text and leaves it selected.
            Assert.Equal("DEF", Ui.Editor.Selection.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MatchPreviousLineIndentsTheSelectionAsTheLineAboveIt()
        Using main = Ui.Start()
            Ui.Editor.Text = "    a" & NL & "b" & NL & "  c"
            Ui.Editor.Select(6, 5)
            Ui.Click(main, "mnuText_Indentation_MatchPreviousLine")

            Assert.Equal("    a" & NL & "    b" & NL & "    c", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithCtrlHeldATextJobReadsAndWritesTheClipboard()
        Using main = Ui.Start()
            Ui.Editor.Text = "document"
            Clipboard.SetText("clipboard")
            Ui.Editor.Focus()
            ' Ctrl is pressed through the X server, so the form sees a real key state and shows
            ' the clipboard-mode label.
            Ui.Keys("keydown", "ctrl")
            Try
                Assert.True(main.tssClipboardMode.Visible)
                ' Its label explains the mode, and stays while Ctrl is held.
                Dim message = Ui.WhenMessageBoxOpens()
                Ui.Click(main, "tssClipboardMode")
                Assert.StartsWith("Clipboard Mode: ", message())
                Assert.True(main.tssClipboardMode.Visible)
                Ui.Editor.Focus()
                Ui.Click(main, "mnuText_Casing_Upper")
            Finally
                ' Ctrl is released even if an assertion fails; otherwise the key would stay down
                ' for the tests that follow.
                Ui.Keys("keyup", "ctrl")
            End Try

            ' The job read the clipboard and wrote its result back there, leaving the editor
            ' unchanged.
            Assert.Equal("CLIPBOARD", Clipboard.GetText())
            Assert.Equal("document", Ui.Editor.Text)
            Assert.Equal("The operation has been performed on the contents of the clipboard.", main.tssGeneral.Text)
            ' The label goes away once Ctrl is released.
            Assert.False(main.tssClipboardMode.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidBase64IsLeftAsItIsWithAMessage()
        Using main = Ui.Start()
            Ui.Editor.Text = "not base64!"
            Ui.Click(main, "mnuText_Conversion_Encoding_FromBase64")

            ' The space and "!" are not Base64 characters, so decoding fails; the text is kept and
            ' the reason goes to the status bar.
            Assert.Equal("not base64!", Ui.Editor.Text)
            Assert.StartsWith("Cannot decode from Base64", main.tssGeneral.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FromBinaryDropsWhatIsNotADigitAndSkipsEmptyTokens()
        Using main = Ui.Start()
            ' Taken piece by piece between spaces: "0100x0001," loses x and the comma to give
            ' 01000001, which is 65 or "A". The empty piece between the two spaces gives nothing.
            ' "b01000010" gives 66 or "B", and "." is left empty and skipped.
            Ui.Editor.Text = "0100x0001,  b01000010 ."
            Ui.Click(main, "mnuText_Conversion_Encoding_FromBinary")

            Assert.Equal("AB", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub JustifyFillLeavesShortAndPunctuatedLinesAlone()
        Using main = Ui.Start()
            ' With width 20, "a short" has 7 characters, under half the width. "one two three" has
            ' 13 characters, so 7 spaces go into 2 gaps, 4 and 3, with the extra one going to the
            ' first gap: 3+5+3+4+5 = 20.
            main.tbrDocument_ColumnWidth.Text = "20"
            ' Under half the width; ending in a full stop; starting with a dash; stretched.
            Dim text As String = "a short" & NL & "a line that ends." & NL & "- a listed line" & NL & "one two three"
            Ui.Editor.Text = text
            Ui.Click(main, "mnuText_Paragraph_JustifyFill")

            Assert.Equal("a short" & NL & "a line that ends." & NL & "- a listed line" & NL & "one     two    three", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnWidthBelowThreeOrBeyondAnIntegerIsIgnored()
        Using main = Ui.Start()
            ' Only "8" is accepted. "2" is below three and "99999999999" exceeds Integer.MaxValue,
            ' so both leave the width at 8.
            main.tbrDocument_ColumnWidth.Text = "8"
            main.tbrDocument_ColumnWidth.Text = "2"
            main.tbrDocument_ColumnWidth.Text = "99999999999"
            Ui.Editor.Text = "ab"
            Ui.Click(main, "mnuText_Paragraph_JustifyRight")

            Assert.Equal("ab", Ui.Editor.Text)
            Ui.Editor.Text = "abc"
            ' "abc" is padded with 5 spaces to 8 characters, which shows the width is still 8.
            Ui.Click(main, "mnuText_Paragraph_JustifyRight")
            Assert.Equal("     abc", Ui.Editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnindentRemovesOnlyTheKindOfWhiteSpaceThatStartsTheLine()
        Using main = Ui.Start()
            ' Across these lines and the theory's rows, a line loses one tab or at most two
            ' spaces, and stops at the first character of a different kind: " \tx" loses only its
            ' space, "\t y" only its tab, and "   z" two of its three spaces.
            Ui.Editor.Text = " " & vbTab & "x" & NL & vbTab & " y" & NL & "   z"
            Ui.Click(main, "mnuText_Indentation_Unindent")

            Assert.Equal(vbTab & "x" & NL & " y" & NL & " z", Ui.Editor.Text)
        End Using
    End Sub

End Class
