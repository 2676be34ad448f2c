Namespace Document
''' <summary>
''' Provides edit operations for manipulating and querying text.
''' </summary>
Friend Class Operations

    ''' <summary>
    ''' Undoes the last action.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    Friend Shared Sub Undo(Optional ByVal document As Types.Document = Nothing)
        ' Every operation falls back to the current document and does nothing when no document is
        ' open.
        If document Is Nothing Then document = Handler.Current()
        If Not document Is Nothing Then document.Scintilla.UndoRedo.Undo()
    End Sub

    ''' <summary>
    ''' Redoes the next action.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    Friend Shared Sub Redo(Optional ByVal document As Types.Document = Nothing)
        If document Is Nothing Then document = Handler.Current()
        If Not document Is Nothing Then document.Scintilla.UndoRedo.Redo()
    End Sub

    ''' <summary>
    ''' Sends the current selection region to the clipboard, and then clears the selection region.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    ''' <returns>Returns null (Nothing) because it does not parse any value at this stage.</returns>
    Friend Shared Function Cut(Optional ByVal document As Types.Document = Nothing) As String
        If document Is Nothing Then document = Handler.Current()
        ' With nothing selected there is nothing to cut, and the clipboard takes no empty text.
        If Not document Is Nothing AndAlso document.Scintilla.Selection.Length > 0 Then
            ' The text is copied before the selection is cleared. Swapping these two lines would
            ' leave nothing to copy.
            Clipboard.SetText(document.Scintilla.Selection.Text, TextDataFormat.Text)
            document.Scintilla.Selection.Clear()
        End If
        ' This always returns Nothing, even after a successful cut.
        Return Nothing
    End Function

    ''' <summary>
    ''' Sends the current selection region to the clipboard.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    ''' <returns>Returns null (Nothing) because it does not parse any value at this stage.</returns>
    Friend Shared Function Copy(Optional ByVal document As Types.Document = Nothing) As String
        If document Is Nothing Then document = Handler.Current()
        If Not document Is Nothing AndAlso document.Scintilla.Selection.Length > 0 Then
            Clipboard.SetText(document.Scintilla.Selection.Text, TextDataFormat.Text)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Retrieves the current clipboard text data, and inserts it into the current selection area.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    ''' <returns>Returns the text pasted into the current selection.</returns>
    Friend Shared Function Paste(Optional ByVal document As Types.Document = Nothing) As String
        If document Is Nothing Then document = Handler.Current()
        If Not document Is Nothing Then
            ' With no text on the clipboard this is an empty string, so pasting then deletes the
            ' selection.
            Dim _clipboard As String = Clipboard.GetText(TextDataFormat.Text)
            document.Scintilla.Selection.Text = _clipboard
            ' The pasted text is returned. Nothing comes back only when no document is open.
            Return _clipboard
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Clears the current selection region.
    ''' </summary>
    ''' <param name="document">Optional reference to a document, will use current if this is not passed.</param>
    Friend Shared Sub Delete(Optional ByVal document As Types.Document = Nothing)
        If document Is Nothing Then document = Handler.Current()
        If Not document Is Nothing Then document.Scintilla.Selection.Clear()
    End Sub

End Class
End Namespace
