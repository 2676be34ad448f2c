Namespace Common

    Friend Class Settings

        Friend Shared Main As New Types.Settings

        Friend Shared Schemes As New List(Of TextForge.Main.Types.ComboboxSchemeItem)

        Friend Sub Load()

        End Sub

        Friend Sub Save()

        End Sub

        Friend Shared Sub ScanSchemes()

            ' Searches all subfolders of the scheme folder for XML files.
            Dim schemes As List(Of String) = VellaZa.Suite.FileSystem.Path.GetFiles(Locations.Path.Schemes, "*.xml", True, IO.SearchOption.AllDirectories)

            ' Cleared first so a rescan does not add duplicates.
            Settings.Schemes.Clear()

            ' Add a none entry, so people can chose 'no' language (mainly text files)
            Settings.Schemes.Add(New Types.ComboboxSchemeItem With {.IsNone = True})

            For Each schemeFile As String In schemes

                ' The match ignores case, and any file name ending in default.xml is skipped.
                If Not schemeFile.ToLower.EndsWith("default.xml") Then

                    Settings.Schemes.Add(New Types.ComboboxSchemeItem(schemeFile))

                End If

            Next

        End Sub

        Friend Shared Sub DisplaySchemes(comboBox As ComboBox)

            comboBox.Items.Clear()

            ' Keeps the list order, so the none entry stays at index 0 after a scan.
            For Each scheme As TextForge.Main.Types.ComboboxSchemeItem In Settings.Schemes

                comboBox.Items.Add(scheme)

            Next

            ' Disabled when there are no schemes, so no index can be selected.
            comboBox.Enabled = Settings.Schemes.Count > 0

            If comboBox.Enabled AndAlso Settings.Schemes.Count > 0 Then comboBox.SelectedIndex = 0

        End Sub

        Friend Shared Sub SetupScintilla(scintilla As ScintillaNet.Scintilla)

            ' Enable the drop operations
            scintilla.AllowDrop = True

            ' Set CaretLineBackground on
            scintilla.Caret.HighlightCurrentLine = True

            ' Set LineNumber Margin on
            scintilla.Styles.LineNumber.IsVisible = True

            ' Set LineNumber Margin Width
            scintilla.Margins(0).Width = 35
            ' Margin 0 shows the line numbers, and margin 1 is a thin gap before the text.
            scintilla.Margins(1).Width = 5

            ' Set LineNumber Margin ForeColor
            scintilla.Styles.LineNumber.ForeColor = SystemColors.GrayText

            ' Set CaretLineBackground color
            scintilla.Caret.CurrentLineBackgroundColor = Color.DodgerBlue

            ' Set CaretLineBackground alpha
            scintilla.Caret.CurrentLineBackgroundAlpha = 24

            ' Set Font
            scintilla.Styles.Item(0).Font = New Font("Lucida Console", 10)

            ' Set the language/scheme file search location
            scintilla.ConfigurationManager.CustomLocation = Locations.Path.Schemes

        End Sub

    End Class


End Namespace
