Namespace Core

    Friend Class Engine

        ''' <summary>
        ''' Whether the last read of Text took the clipboard, so that the result is written back
        ''' there, and not to the document, however Ctrl is held meanwhile.
        ''' </summary>
        Private Shared _clipboardMode As Boolean

        ''' <summary>
        ''' Holding Ctrl makes text operations use the clipboard instead of the document, and
        ''' otherwise the selection or, if nothing is selected, the whole document.
        ''' </summary>
        Public Shared Property Text() As String
            Get

                Dim t As String

                _clipboardMode = My.Computer.Keyboard.CtrlKeyDown AndAlso Clipboard.ContainsText(TextDataFormat.Text)

                If _clipboardMode Then

                    Try
                        t = Clipboard.GetText(TextDataFormat.Text)
                    Catch ex As Exception
                        Common.Gui.Status("There was an error reading from the clipboard. Please try again.")
                        ' Callers get Nothing when the clipboard cannot be read.
                        t = Nothing
                    End Try

                Else

                    If Document.Handler.Current Is Nothing Then Return Nothing

                    If Document.Handler.Current.Scintilla.Selection.Length > 0 Then
                        t = Document.Handler.Current.Scintilla.Selection.Text
                    Else
                        t = Document.Handler.Current.Scintilla.Text
                    End If

                End If

                Return t

            End Get

            Set(value As String)

                ' The result goes back where the last read took the text from.
                If _clipboardMode Then

                    Try
                        Clipboard.SetText(value, TextDataFormat.Text)
                    Catch ex As Exception
                        Common.Gui.Status("There was an error writing to the clipboard. Please try again.")
                        ' Leaves without the success message when writing fails.
                        Exit Property
                    End Try

                    Common.Gui.Status("The operation has been performed on the contents of the clipboard.")

                Else


                    ' Nothing is written when no document is open.
                    If Not Document.Handler.Current Is Nothing Then

                        If Document.Handler.Current.Scintilla.Selection.Length > 0 Then
                            Document.Handler.Current.Scintilla.Selection.Text = value
                        Else
                            Document.Handler.Current.Scintilla.Text = value
                        End If

                    End If

                End If

            End Set
        End Property

        Friend Shared Function SplitAndClean(text As String) As String()

            ' Nothing in gives Nothing out.
            If text Is Nothing Then Return Nothing

            ' Split
            ' A CRLF is one break; no line keeps a CR or LF to upset measuring the longest line.
            Return text.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.None)

        End Function

        Friend Shared Function GetLongestLine(lines() As String) As Integer

            If lines Is Nothing Then Return 0

            Dim l As Integer

            ' For example, "a" and "bc" give 2, and an empty array gives 0.
            For Each line In lines

                If line.Length > l Then l = line.Length

            Next

            Return l

        End Function

    End Class

End Namespace
