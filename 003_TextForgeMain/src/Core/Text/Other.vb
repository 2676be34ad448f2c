' Removes repeated lines from text and reports how many were dropped through the status message.
Namespace Core.Text

    Class Other

#Region "Miscelaneous"

        ''' <summary>
        ''' Keeps the first occurrence of each non-empty line, in the original order, and keeps
        ''' every empty line. The case-sensitive List.Contains decides what is a repeat, so "a",
        ''' "b", "a", "", "" gives "a", "b", "", "" with 1 duplicate.
        ''' </summary>
        Friend Shared Function RemoveDuplicates(ByVal text As String) As String

            If text Is Nothing Then Return Nothing

            If text.Length = 0 Then Return ""

            Dim lines() As String = Engine.SplitAndClean(text)

            Dim hash As List(Of String) = New List(Of String)(lines.Length)
            Dim line As String = ""
            Dim newLine As String = ""

            Dim duplicates As Integer = 0

            For Each l As String In lines
                line = l
                If line.Length = 0 Or Not hash.Contains(line) Then
                    hash.Add(line)
                Else
                    duplicates += 1
                End If
            Next

            For Each l As String In hash
                newLine &= l & vbCrLf
            Next

            If newLine.Length > 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

            hash.Clear()

            ' The N0 format adds group separators for the current culture, such as "1,234".
            Main.Common.Gui.Status(duplicates.ToString("N0") & " duplicates have been removed.")

            Return newLine

        End Function

#End Region

    End Class

End Namespace
