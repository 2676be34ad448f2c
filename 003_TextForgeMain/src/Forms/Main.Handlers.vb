Imports System.IO
Imports System.Text
Imports VellaZa.Suite.Controls
Imports VellaZa.Suite.FileSystem
Imports VellaZa.Suite.Win32
Imports TextForge.Main.Common
Imports TextForge.Main.Forms
Imports TextForge.Main.Types
Imports TextForge.Main.Document

Namespace Forms
    Partial Friend Class Main
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs once on load. Common.Forms.Main is set before the toolbars, schemes and first
        ''' document are set up, and UserFired is switched on last.
        ''' </summary>
        Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' set the form icon
            Icon = Icon.FromHandle(My.Resources.desktop64.GetHicon)

            ' set the form title
            Text = ("textForge v" & Application.ProductVersion.Substring(0, 4) & " : Alpha Release")

            ' make the Main Window available as a variable to other modules (i.e Common.Forms.Main)
            Common.Forms.Main = Me

            ' Correctly position the floating toolbars by manually
            ' setting their locations.

            ' The reason for doing this is because on certain PCs
            ' ( depending on the display settings e.g Font size example )
            ' the MenuStrip may grow slightly in height which throws out
            ' the floating toolbars, the .Location property deals with this.

            tbrFile.Location = New Point(0, MenuStrip.Height)
            ' Each toolbar is placed at the right edge of the one before it. These lines must run
            ' left to right, because each one reads the Right of a toolbar that has just been
            ' moved.
            tbrText.Location = New Point(tbrFile.Right, MenuStrip.Height)
            tbrScheme.Location = New Point(tbrText.Right, MenuStrip.Height)
            tbrDocument.Location = New Point(tbrScheme.Right, MenuStrip.Height)
            ' Under Mono, the strips' first layout leaves the buttons that did not fit in it over
            ' the others, with no overflow button; a new layout puts each in its place.
            tbrFile.PerformLayout()
            tbrText.PerformLayout()

            ' populate the tabs control image list

            ' Note: Tabs can only have an image from an Imagelist,
            '       so Common.Gui.FileIconsManager.ImageList is used.

            tabDocuments.ImageList = Common.Gui.FileIconsManager.ImageList

            ' scan schemes
            Common.Settings.ScanSchemes()
            ' The combo is filled before UserFired is set True at the end of Load. Any
            ' SelectedIndexChanged raised while it fills is therefore ignored by the scheme
            ' handler.
            Common.Settings.DisplaySchemes(Me.tbrScheme_Selected.ComboBox)

            ' No empty document is created when a debugger is attached. Otherwise PerformClick
            ' runs the same path as the New menu item.
            If Debugger.IsAttached Then
                ' Since we are probably debugging the application,
                ' do not create a new empty document
            Else
                ' automaticly create a new textfile to save the user the hassle
                mnuFile_New.PerformClick()
            End If

            ' only respond to manual changes
            UserFired = True
        End Sub

#Region "File Menu Handlers"

        Private Sub mnuFile_New_Click(sender As Object, e As EventArgs) Handles mnuFile_New.Click
            Handler.NewDocument()
        End Sub

        Private Sub mnuFile_Open_Click(sender As Object, e As EventArgs) Handles mnuFile_Open.Click
            dlgOpen.Title = "Select the file to open..."
            dlgOpen.Filter = "All Files (*.*)|*.*"

            If (dlgOpen.ShowDialog(Me) = DialogResult.OK) Then
                Dim filename As String
                ' FileNames holds every file picked in the dialog, and each one is loaded in turn.
                ' Cancel loads nothing.
                For Each filename In dlgOpen.FileNames
                    Handler.Load(filename)
                Next
            End If
        End Sub

        Private Sub mnuFile_Revert_Click(sender As Object, e As EventArgs) Handles mnuFile_Revert.Click
            Handler.Revert()
        End Sub

        Private Sub mnuFile_Save_Click(sender As Object, e As EventArgs) Handles mnuFile_Save.Click
            ' New Feature:
            ' Since the MenuStip, it's ontop of everything right?, if the mouse is
            ' over a document's tab page and then you right click and select 'Save'
            ' from the context menu, the document UNDER the mouse is passed. This
            ' makes the tab context menu more meaningful.

            If (Not Handler.Save(DocumentUnderMouse)) Then
                ' Save returns False on failure, and the only feedback is this status message.
                Gui.Status("There was an error saving the document to disk.")
            End If

            ' make sure when the mouse is no longer over a tab, the DocumentUnderMouse is set to NULL

            DocumentUnderMouse = Nothing
        End Sub

        Private Sub mnuFile_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuFile_SaveAs.Click
            ' Save runs only when SaveAs reports success. Both receive Nothing rather than
            ' DocumentUnderMouse, so the tab under the mouse plays no part here.
            If (Handler.SaveAs(Nothing)) Then
                Handler.Save(Nothing)
            End If
        End Sub

        Private Sub mnuFile_SaveCopy_Click(sender As Object, e As EventArgs) Handles mnuFile_SaveCopy.Click
            dlgSave.Title = "Enter the filename to save a copy of the document under ..."

            ' Handles this menuitem in a different way to Save. The filename we are saving to
            ' is not something we already know so we cannot give it a try - we will have to
            ' force the copy :)

            If (Not Handler.SaveCopy(Nothing)) Then
                Gui.Status("There was an error saving a copy of the document.")
            End If
        End Sub

        Private Sub mnuFile_Close_Click(sender As Object, e As EventArgs) Handles mnuFile_Close.Click
            ' Same situation as with mnuFile_Save, the document under the mouse is passed.
            ' If the DocumentUnderMouse has not been set at all, it will be NULL which is also fine :)

            Handler.Close(DocumentUnderMouse)
        End Sub

        Private Sub mnuFile_Exit_Click(sender As Object, e As EventArgs) Handles mnuFile_Exit.Click
            ' Closing is done in the FormClosing event, make sure to prompt to save
            ' any documents if needed and handle disposal etc. there.

            Close()
        End Sub

#End Region

#Region "Edit Menu Handlers"

        Private Sub mnuEdit_Undo_Click(sender As Object, e As EventArgs) Handles mnuEdit_Undo.Click
            Document.Operations.Undo(Nothing)
        End Sub

        Private Sub mnuEdit_Redo_Click(sender As Object, e As EventArgs) Handles mnuEdit_Redo.Click
            Document.Operations.Redo(Nothing)
        End Sub

        Private Sub mnuEdit_Cut_Click(sender As Object, e As EventArgs) Handles mnuEdit_Cut.Click
            Document.Operations.Cut(Nothing)
        End Sub

        Private Sub mnuEdit_Copy_Click(sender As Object, e As EventArgs) Handles mnuEdit_Copy.Click
            Document.Operations.Copy(Nothing)
        End Sub

        Private Sub mnuEdit_Paste_Click(sender As Object, e As EventArgs) Handles mnuEdit_Paste.Click
            Document.Operations.Paste(Nothing)
        End Sub

        Private Sub mnuEdit_Delete_Click(sender As Object, e As EventArgs) Handles mnuEdit_Delete.Click
            Document.Operations.Delete(Nothing)
        End Sub

#End Region

#Region "(Text) Casing Handlers"

        Private Sub mnuText_Casing_Alternate_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_Alternate.Click
            ' Each text handler reads Core.Engine.Text, transforms it and assigns the result back.
            ' The replacement happens only if the transform returns without throwing.
            Core.Engine.Text = VellaZa.Suite.Core.String.AlternateCase(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Casing_CapitaliseInitial_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_CapitaliseInitial.Click
            Core.Engine.Text = VellaZa.Suite.Core.String.CapitaliseInitial(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Casing_CapitaliseWords_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_CapitaliseWords.Click
            Core.Engine.Text = VellaZa.Suite.Core.String.CapitaliseWords(Core.Engine.Text, Nothing)
        End Sub

        Private Sub mnuText_Casing_Random_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_Random.Click
            Core.Engine.Text = VellaZa.Suite.Core.String.RandomCase(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Casing_Lower_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_Lower.Click
            ' ToLower and ToUpper follow the current culture's casing rules, so results can differ
            ' by locale, for example the Turkish dotted and dotless i.
            Core.Engine.Text = Core.Engine.Text.ToLower
        End Sub

        Private Sub mnuText_Casing_Upper_Click(sender As Object, e As EventArgs) Handles mnuText_Casing_Upper.Click
            Core.Engine.Text = Core.Engine.Text.ToUpper
        End Sub

#End Region

#Region "(Text) Conversion Handlers"

#Region " HTML "

        Private Sub mnuText_Conversion_HTML_UrlEncode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_HTML_UrlEncode.Click
            Core.Engine.Text = Core.Text.Conversion.UrlEncode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_HTML_UrlDecode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_HTML_UrlDecode.Click
            Core.Engine.Text = Core.Text.Conversion.UrlDencode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_HTML_HtmlEncode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_HTML_HtmlEncode.Click
            Core.Engine.Text = Core.Text.Conversion.HtmlEncode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_HTML_HtmlDecode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_HTML_HtmlDecode.Click
            Core.Engine.Text = Core.Text.Conversion.HtmlDencode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_HTML_HtmlPathEncode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_HTML_HtmlPathEncode.Click
            Core.Engine.Text = Core.Text.Conversion.UrlPathEncode(Core.Engine.Text)
        End Sub

#End Region

#Region " (Text) Base Conversion "

        Private Sub mnuText_Conversion_Encoding_ToBinary_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_ToBinary.Click
            Core.Engine.Text = Core.Text.Conversion.BinaryEncode(Core.Engine.Text, 7)
        End Sub

        Private Sub mnuText_Conversion_Encoding_FromBinary_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_FromBinary.Click
            Core.Engine.Text = Core.Text.Conversion.BinaryDecode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_Encoding_ToHex_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_ToHex.Click
            Core.Engine.Text = Core.Text.Conversion.HexEncode(Core.Engine.Text, 28)
        End Sub

        Private Sub mnuText_Conversion_Encoding_FromHex_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_FromHex.Click
            Core.Engine.Text = Core.Text.Conversion.HexDecode(Core.Engine.Text)
        End Sub

#End Region

#Region " (Text) Bytes/Octet Conversion "

        Private Sub mnuText_Conversion_Encoding_GetBytes_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_GetBytesAscii.Click
            ' Encoding.ASCII replaces every character above 0x7F with "?" before the bytes are
            ' produced, so non-ASCII text does not survive this conversion.
            Core.Engine.Text = Core.Text.Conversion.GetBytes(Core.Engine.Text, Encoding.ASCII)
        End Sub

        Private Sub mnuText_Conversion_Encoding_GetBytesUnicode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_GetBytesUnicode.Click
            ' Encoding.Unicode is UTF-16 little-endian, two bytes per character: "A" gives 41 00.
            Core.Engine.Text = Core.Text.Conversion.GetBytes(Core.Engine.Text, Encoding.Unicode)
        End Sub

        Private Sub mnuText_Conversion_Encoding_GetBytesBigEndianUnicode_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_GetBytesBigEndianUnicode.Click
            ' Big-endian UTF-16 puts the high byte first: "A" gives 00 41.
            Core.Engine.Text = Core.Text.Conversion.GetBytes(Core.Engine.Text, Encoding.BigEndianUnicode)
        End Sub

        Private Sub mnuText_Conversion_Encoding_GetBytesUtf8_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_GetBytesUtf8.Click
            ' UTF-8 uses one to four bytes per character: "A" gives 41, "é" gives C3 A9.
            Core.Engine.Text = Core.Text.Conversion.GetBytes(Core.Engine.Text, Encoding.UTF8)
        End Sub

#End Region

#Region " Cipher "

        Private Sub mnuText_Conversion_Cipher_Rot13_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Cipher_Rot13.Click
            ' ROT13 shifts letters by 13 and is its own inverse: "A" becomes "N", and running it
            ' twice restores the text.
            Core.Engine.Text = Core.Text.Conversion.Rot13(Core.Engine.Text)
        End Sub

#End Region

#Region " Base64 "

        Private Sub mnuText_Conversion_Encoding_ToBase64_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_ToBase64.Click
            ' Base64 turns every 3 input bytes into 4 characters: the bytes of "Man" encode as
            ' "TWFu".
            Core.Engine.Text = Core.Text.Conversion.Base64Encode(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Conversion_Encoding_FromBase64_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Encoding_FromBase64.Click
            Core.Engine.Text = Core.Text.Conversion.Base64Decode(Core.Engine.Text)
        End Sub

#End Region

#Region " Hasing "

        Private Sub mnuText_Conversion_Hashing_MD5_Click(sender As Object, e As EventArgs) Handles mnuText_Conversion_Hashing_MD5.Click
            ' MD5 is one-way, so the selected text cannot be recovered from the digest that
            ' replaces it.
            Core.Engine.Text = Core.Text.Conversion.MD5(Core.Engine.Text)
        End Sub

#End Region

#End Region

#Region "Indentation Handlers"

        Private Sub mnuText_Indentation_Indent_Click(sender As Object, e As EventArgs) Handles mnuText_Indentation_Indent.Click
            Core.Engine.Text = Core.Formatting.Indent(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Indentation_Unindent_Click(sender As Object, e As EventArgs) Handles mnuText_Indentation_Unindent.Click
            Core.Engine.Text = Core.Formatting.Unindent(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Indentation_MatchPreviousLine_Click(sender As Object, e As EventArgs) Handles mnuText_Indentation_MatchPreviousLine.Click
            ' With no open document there is no Scintilla control to read the previous line from.
            If (Handler.Current Is Nothing) Then Return

            Dim str As String
            Dim prevLine As Integer
            Dim selected As String = Core.Engine.Text

            ' Nothing from Core.Engine.Text means there is nothing to re-indent.
            If (selected IsNot Nothing) Then
                prevLine = (Handler.Current.Scintilla.Selection.Range.StartingLine.Number - 1)

                If (prevLine >= 0) Then
                    str = Handler.Current.Scintilla.Lines(prevLine).Text
                    Core.Engine.Text = Core.Formatting.IndentToMatchPreviousLine(str, Core.Engine.Text)
                End If
            End If
        End Sub


#End Region

#Region "Ordering Handlers"

        Private Sub mnuText_Ordering_Reverse_Click(sender As Object, e As EventArgs) Handles mnuText_Ordering_Reverse.Click
            Core.Engine.Text = Core.Formatting.Reverse(Core.Engine.Text)
        End Sub

#End Region

#Region "Paragraph Handlers"

#Region "(Text) Justification Handlers"

        Private Sub mnuText_Paragraph_JustifyLeft_Click(sender As Object, e As EventArgs) Handles mnuText_Paragraph_JustifyLeft.Click
            Core.Engine.Text = Core.Formatting.JustifyLeft(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Paragraph_JustifyRight_Click(sender As Object, e As EventArgs) Handles mnuText_Paragraph_JustifyRight.Click
            Core.Engine.Text = Core.Formatting.JustifyRight(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Paragraph_JustifyCentre_Click(sender As Object, e As EventArgs) Handles mnuText_Paragraph_JustifyCentre.Click
            Core.Engine.Text = Core.Formatting.JustifyCentre(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Paragraph_JustifyFill_Click(sender As Object, e As EventArgs) Handles mnuText_Paragraph_JustifyFill.Click
            Core.Engine.Text = Core.Formatting.JustifyFill(Core.Engine.Text)
        End Sub

#End Region

        Private Sub mnuText_Paragraph_RemoveLinebreaks_Click(sender As Object, e As EventArgs) Handles mnuText_Paragraph_RemoveLinebreaks.Click
            Core.Engine.Text = Core.Formatting.RemoveLineBreaks(Core.Engine.Text)
        End Sub

#End Region

#Region "(Text) Sorting Handlers"

        Private Sub mnuText_Sorting_Ascending_Click(sender As Object, e As EventArgs) Handles mnuText_Sorting_Ascending.Click
            Core.Engine.Text = Core.Formatting.SortAscending(Core.Engine.Text)
        End Sub

        Private Sub mnuText_Sorting_Decending_Click(sender As Object, e As EventArgs) Handles mnuText_Sorting_Decending.Click
            Core.Engine.Text = Core.Formatting.SortDecending(Core.Engine.Text)
        End Sub

#End Region

#Region "Other Handlers"

        Private Sub mnuText_Other_RemoveDuplicates_Click(sender As Object, e As EventArgs) Handles mnuText_Other_RemoveDuplicates.Click
            Core.Engine.Text = Core.Text.Other.RemoveDuplicates(Core.Engine.Text)
        End Sub

#End Region

#Region "Help Handlers"

        Private Sub mnuHelp_CheckForUpdate_Click(sender As Object, e As EventArgs) Handles mnuHelp_CheckForUpdate.Click
            Dim u = New VellaZa.Update.Updater(Me, Application.ProductName.ToLower, "http://www.vendor.example", Application.ProductName, Application.ProductVersion.Substring(0, 4))
            u.CheckForUpdate()
        End Sub

        Private Sub mnuHelp_OnTheWeb_TextForgeSupport_Click(sender As Object, e As EventArgs) Handles mnuHelp_OnTheWeb_TextForgeSupport.Click
            VellaZa.Suite.FileSystem.General.LaunchBrowser(Locations.Web.Support)
        End Sub

        Private Sub mnuHelp_OnTheWeb_TextForge_Click(sender As Object, e As EventArgs) Handles mnuHelp_OnTheWeb_TextForge.Click
            VellaZa.Suite.FileSystem.General.LaunchBrowser(Locations.Web.Application)
        End Sub

        Private Sub mnuHelp_OnTheWeb_Author_Click(sender As Object, e As EventArgs) Handles mnuHelp_OnTheWeb_Author.Click
            VellaZa.Suite.FileSystem.General.LaunchBrowser(Locations.Web.Publisher)
        End Sub

        Private Sub mnuHelp_OnTheWeb_MoreSoftware_Click(sender As Object, e As EventArgs) Handles mnuHelp_OnTheWeb_MoreSoftware.Click
            VellaZa.Suite.FileSystem.General.LaunchBrowser(Locations.Web.Software)
        End Sub

        Private Sub mnuHelp_About_Click(sender As Object, e As EventArgs) Handles mnuHelp_About.Click
            Common.Forms.ShowAbout()
        End Sub

#End Region

#Region "Floating Toolbar Handlers"

#Region " (Tool) File Handlers "

        ''' <summary>
        ''' The toolbar and context menu buttons raise the matching menu item with PerformClick, so
        ''' each action has only one handler.
        ''' </summary>
        Private Sub barFile_New_Click(sender As Object, e As EventArgs) Handles tbrFile_New.Click
            mnuFile_New.PerformClick()
        End Sub

        Private Sub barFile_Open_Click(sender As Object, e As EventArgs) Handles tbrFile_Open.Click
            mnuFile_Open.PerformClick()
        End Sub

        Private Sub barFile_Save_Click(sender As Object, e As EventArgs) Handles tbrFile_Save.Click
            mnuFile_Save.PerformClick()
        End Sub

        Private Sub tbrFile_Close_Click(sender As Object, e As EventArgs) Handles tbrFile_Close.Click
            mnuFile_Close.PerformClick()
        End Sub

#End Region

#Region " (Tool) Document Handlers "

        Private Sub tbrDocument_ColumnWidth_TextChanged(sender As Object, e As EventArgs) Handles tbrDocument_ColumnWidth.TextChanged
            ' Val reads the leading number and ignores the rest, so "12abc" gives 12 and "" gives
            ' 0. CInt then rounds half to even: "2.6" becomes 3 and is stored, while "2.5" becomes
            ' 2 and is ignored.
            Dim value As Double = Val(tbrDocument_ColumnWidth.Text)
            Dim i As Integer = If(value > Integer.MaxValue OrElse value < Integer.MinValue, 0, CInt(value))

            ' Only widths above 2 are stored. Anything smaller, including an empty box, or beyond
            ' the Integer range leaves the previous ColumnWidth setting in place.
            If (i > 2) Then
                Common.Settings.Main.Document.ColumnWidth = i
            End If
        End Sub

        Private Sub tbrDocument_ColumnWidth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbrDocument_ColumnWidth.KeyPress
            Select Case e.KeyChar
                ' Only digits, Backspace and '.' get through. Pasted text never raises KeyPress,
                ' so the TextChanged handler still has to cope with arbitrary text.
                Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, ChrW(Keys.Back), "."c
                    Return

                Case Else
                    e.Handled = True
            End Select
        End Sub

#End Region

#Region " (Tool) Text Handlers "

        Private Sub barText_JustifyLeft_Click(sender As Object, e As EventArgs) Handles tbrText_JustifyLeft.Click
            mnuText_Paragraph_JustifyLeft.PerformClick()
        End Sub

        Private Sub barText_JustfiyCentre_Click(sender As Object, e As EventArgs) Handles tbrText_JustfiyCentre.Click
            mnuText_Paragraph_JustifyCentre.PerformClick()
        End Sub

        Private Sub barText_JustifyRight_Click(sender As Object, e As EventArgs) Handles tbrText_JustifyRight.Click
            mnuText_Paragraph_JustifyRight.PerformClick()
        End Sub

        Private Sub barText_JustifyFill_Click(sender As Object, e As EventArgs) Handles tbrText_JustifyFill.Click
            mnuText_Paragraph_JustifyFill.PerformClick()
        End Sub

        Private Sub barText_SortAscending_Click(sender As Object, e As EventArgs) Handles tbrText_SortAscending.Click
            mnuText_Sorting_Ascending.PerformClick()
        End Sub

        Private Sub barText_SortDecending_Click(sender As Object, e As EventArgs) Handles tbrText_SortDecending.Click
            mnuText_Sorting_Decending.PerformClick()
        End Sub

#End Region

#Region " (Tool) Scheme Handlers "

        ''' <summary>
        ''' Runs for every selection change. The UserFired check limits the work to changes made
        ''' after Load has finished.
        ''' </summary>
        Private Sub tbrScheme_Selected_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbrScheme_Selected.SelectedIndexChanged
            ' only respond to manual changes
            If (Not UserFired) Then Return

            ' SelectedItem is Nothing when nothing is selected, which the next check handles. An
            ' item of any other type makes CType throw InvalidCastException.
            Dim sci = CType(tbrScheme_Selected.SelectedItem, ComboboxSchemeItem)

            If (sci Is Nothing) Then Return

            ' update the current document's scheme
            Handler.Current.Scheme = sci

            ' now handle the change
            If (Not sci.IsNone) Then
                Try
                    ' Scheme was assigned before this line, so if setting the language fails, the
                    ' document still records sci as its scheme. The error only appears on the
                    ' status bar.
                    Handler.Current.Scintilla.ConfigurationManager.Language = sci.Name
                Catch ex As Exception
                    Common.Gui.Status("There was an error setting the language scheme: " & ex.Message & ".")
                End Try
            Else
                Try
                    ' The "default" language is applied when the None item is picked. Errors here
                    ' are swallowed without any status message.
                    Handler.Current.Scintilla.ConfigurationManager.Language = "default"

                Catch ex As Exception
                    ' do nothing, we don't want the host tool to crash!
                End Try
            End If
        End Sub

#End Region

#End Region

#Region "Tabbed Documents Handlers"

        Private Sub tabDocuments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabDocuments.SelectedIndexChanged
            If (tabDocuments.SelectedTab IsNot Nothing) Then
                ' Each tab's Tag holds its Types.Document. This is the only link from a tab back
                ' to its document.
                Handler.Current = CType(tabDocuments.SelectedTab.Tag, Types.Document)
            Else
                ' No tab is selected once the last document is closed.
                Handler.Current = Nothing
            End If
        End Sub

        Private Sub tabDocuments_MouseDown(sender As Object, e As MouseEventArgs) Handles tabDocuments.MouseDown
            ' If this is the main mouse button
            ' return, the user wants to select
            ' a tab.

            If (e.Button = MouseButtons.Left) Then Return

            ' When this event is raised, as well as setting the SelectedTab,
            ' there are many other useful properties but they all relate to
            ' the currently selected tab - NOT the one under the mouse.
            '
            ' By passing the coords ( provided in the MouseEventArgs for
            ' this event ) we can hit test each tab's rectangle to find
            ' the tab under the mouse.

            Dim p = New Point(e.X, e.Y)

            ' reset

            DocumentUnderMouse = Nothing

            ' Note: We test Right to Left as the far-most intact tab is most likely beneath, and as
            ' we loop back to front it resembles the way the control draws the z-order.

            For i = tabDocuments.TabPages.Count - 1 To 0 Step -1
                ' GetTabRect and the MouseEventArgs coordinates are both relative to tabDocuments,
                ' so no conversion is needed.
                If (tabDocuments.GetTabRect(i).Contains(p) = True) Then
                    ' we have a match, we can now set our
                    ' DocumentUnderMouse variable to point to it.
                    DocumentUnderMouse = CType(tabDocuments.TabPages(i).Tag, Types.Document)
                    ' Stop at the first hit from the right. That tab is what DocumentUnderMouse
                    ' points at for the context menu and for a middle-click close.
                    Exit For
                End If
            Next

            ' A click on the empty part of the tab strip leaves DocumentUnderMouse as Nothing. The
            ' context menu header is then not updated.
            If (DocumentUnderMouse Is Nothing) Then Return

            ctxDocuments_Filename.Text = System.IO.Path.GetFileName(DocumentUnderMouse.FileName)

            ' ImageIndex is -1 when the tab has no image, and Images(-1) would throw.
            If (DocumentUnderMouse.TabPage.ImageIndex > -1) Then
                ctxDocuments_Filename.Image = Common.Gui.FileIconsManager.ImageList.Images(DocumentUnderMouse.TabPage.ImageIndex)
            End If

            ' This must come after the hit test, because the Close handler acts on the
            ' DocumentUnderMouse found above. Left clicks returned earlier and never reach here.
            If (e.Button = MouseButtons.Middle) Then
                ' close the document as a result of clicking the middle mouse wheel
                ' over its tab

                mnuFile_Close.PerformClick()
            End If
        End Sub

#Region "(Context) Handlers - tabDocuments"

        Private Sub ctxDocuments_Save_Click(sender As Object, e As EventArgs) Handles ctxDocuments_Save.Click
            mnuFile_Save.PerformClick()
        End Sub

        Private Sub ctxDocuments_Close_Click(sender As Object, e As EventArgs) Handles ctxDocuments_Close.Click
            mnuFile_Close.PerformClick()
        End Sub

        Private Sub ctxDocuments_CloseAllButThis_Click(sender As Object, e As EventArgs) Handles ctxDocuments_CloseAllButThis.Click
            Dim doc As Types.Document
            ' If no tab was under the mouse, keep is Nothing. Every document then compares unequal
            ' to it, so Close is called for every tab.
            Dim keep = DocumentUnderMouse

            ' A copy is run through, as closing a tab removes it from TabPages.
            For Each page As TabPage In Common.Forms.Main.tabDocuments.TabPages.Cast(Of TabPage).ToList()
                doc = CType(page.Tag, Types.Document)

                ' IsNot compares references, so only the exact Document object taken from the tab
                ' under the mouse is kept.
                If (doc IsNot keep) Then
                    Handler.Close(doc)
                End If
            Next
        End Sub

        Private Sub ctxDocuments_CopyFullPath_Click(sender As Object, e As EventArgs) Handles ctxDocuments_CopyFullPath.Click
            If (DocumentUnderMouse Is Nothing) Then Return

            Try
                ' Clipboard.SetText throws for a Nothing or empty string, and ExternalException if
                ' another process holds the clipboard. Every case ends in the warning box.
                Clipboard.SetText(DocumentUnderMouse.FileName)
            Catch oops As Exception
                MessageBox.Show("There was an error copying the document's path to the clipboard." & vbNewLine & vbNewLine & _
                                "  Error: " & oops.Message, "Copy Full Path", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub ctxDocuments_OpenContainingFolder_Click(sender As Object, e As EventArgs) Handles ctxDocuments_OpenContainingFolder.Click
            ' OrElse stops FilePath from being read when no document is under the mouse.
            If (DocumentUnderMouse Is Nothing OrElse String.IsNullOrEmpty(DocumentUnderMouse.FilePath)) Then Return

            Try
                ' Given a folder path, Process.Start opens it through the shell. Any failure ends
                ' in the warning box.
                Process.Start(DocumentUnderMouse.FilePath)
            Catch oops As Exception
                MessageBox.Show("There was an error opening the containing folder for the selected document." & vbNewLine & vbNewLine & _
                                "  Error: " & oops.Message, "Open Containing Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub


#End Region

#End Region

    End Class
End Namespace
