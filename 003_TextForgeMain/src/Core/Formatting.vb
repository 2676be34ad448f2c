' Reshapes multi-line editor text one line at a time: justification, indenting, copying the indent
' of a previous line, reversing and sorting lines, and joining lines. The line-based methods share
' one pattern. They split the input with Engine.SplitAndClean, change each line, add CRLF after
' each, and cut the final CRLF, so their output uses CRLF breaks. Column widths come from the
' ColumnWidth setting and indents from TabWidth and TabIsSpaces, and these are read on every call.
' JustifyRight and JustifyCentre run JustifyLeft first, so their padding is measured on text with
' no leading spaces and no doubled spaces. JustifyFill uses ShouldJustifyFill and GetNextNonSpace.
Namespace Core
Class Formatting

#Region "Justification"

    ''' <summary>
    ''' Decides whether a line gets fill justification. It rejects lines shorter than half of
    ''' ColumnWidth, and lines that begin or end with any of the listed characters, so a line ending
    ''' in a full stop is not stretched. With ColumnWidth 80, a 39-character line returns False and
    ''' a 40-character line ending in a letter returns True.
    ''' </summary>
    Private Shared Function ShouldJustifyFill(ByVal text As String) As Boolean

        If text.Length < Main.Common.Settings.Main.Document.ColumnWidth \ 2 Then Return False

        Dim misc() As Char = {" "c, "-"c, "."c, ":"c, "?"c, "!"c, "="c, vbTab}

        For Each c As Char In misc
            If text.StartsWith(c, StringComparison.CurrentCultureIgnoreCase) Then Return False
            If text.EndsWith(c, StringComparison.CurrentCultureIgnoreCase) Then Return False
        Next

        Return True

    End Function

    ''' <summary>
    ''' Removes leading spaces and collapses runs of spaces only in lines longer than one character.
    ''' Tabs are kept, and a one-character line passes through unchanged.
    ''' </summary>
    Friend Shared Function JustifyLeft(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newLine As String = ""
        Dim line As String = ""

        For Each l As String In lines
            line = l

            If line.Length > 1 Then
                ' Removes one space per pass until the line starts with something else, so a line
                ' made only of spaces becomes an empty string.
                Do Until Not line.StartsWith(" ")
                    line = line.Substring(1)
                Loop

                ' A single Replace pass turns three spaces into two, so it repeats until no pair
                ' is left: "a   b" becomes "a  b" and then "a b".
                Do Until Not line.Contains("  ")
                    line = line.Replace("  ", " ")
                Loop

            End If

            newLine &= line & vbCrLf

        Next

        ' Drops the CRLF appended after the last line, even when that line is empty.
        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Pads each line longer than two characters on the left up to ColumnWidth, so it ends at the
    ''' column edge. A line already at least ColumnWidth long is returned by PadLeft unchanged. With
    ''' ColumnWidth 80, "end" gets 77 leading spaces.
    ''' </summary>
    Friend Shared Function JustifyRight(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        text = JustifyLeft(text)

        ' Splits again because JustifyLeft returns its lines joined into one CRLF string.
        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newLine As String = ""
        Dim line As String = ""

        For Each l As String In lines

            line = l

            If line.Length > 2 Then
                line = line.PadLeft(Main.Common.Settings.Main.Document.ColumnWidth)
            End If

            newLine &= line & vbCrLf

        Next

        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Moves each non-empty line right by half of ColumnWidth minus half of its length, both using
    ''' integer division, and adds nothing after the text. With ColumnWidth 80 and a 7-character
    ''' line, lineLen is 40 - 3 = 37 and PadLeft(44) adds 37 spaces. When lineLen is zero or
    ''' negative, the line stays as it is.
    ''' </summary>
    Friend Shared Function JustifyCentre(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        text = JustifyLeft(text)

        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newLine As String = ""
        Dim line As String = ""
        Dim lineLen As Integer
        Dim pad As Integer = Main.Common.Settings.Main.Document.ColumnWidth

        For Each l As String In lines

            line = l

            If line.Length > 0 Then

                lineLen = (pad \ 2) - (line.Length \ 2)
                line = line.PadLeft(lineLen + line.Length)

            End If

            newLine &= line & vbCrLf

        Next

        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Widens a line to ColumnWidth by doubling spaces from left to right. Each pass inserts a
    ''' space at the next gap found from loopExit, then moves loopExit past that gap. When no later
    ''' space exists, the scan starts again from the beginning. With ColumnWidth 8, "a b c" becomes
    ''' "a  b c", then "a  b  c", and after the restart "a   b  c".
    ''' </summary>
    Friend Shared Function JustifyFill(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim failCount As Integer = 0
        Dim lines() As String = Engine.SplitAndClean(text)
        Dim maxPos As Integer = Main.Common.Settings.Main.Document.ColumnWidth

        Dim newLine As String = ""
        Dim line As String = ""
        Dim spaceIndex As Integer
        Dim loopExit As Integer

        For Each l As String In lines

            line = l

            ' Both counters start again for every line, so a failed line does not affect the next
            ' one.
            loopExit = 0
            failCount = 0

            ' Lines of two characters or fewer, and lines that ShouldJustifyFill rejects, are
            ' copied unchanged.
            If line.Length > 2 AndAlso ShouldJustifyFill(line) Then

                Do Until line.Length >= maxPos
                    spaceIndex = line.IndexOf(" "c, loopExit)
                    If spaceIndex > 0 Then
                        line = line.Substring(0, spaceIndex) & " " & line.Substring(spaceIndex)
                        loopExit = GetNextNonSpace(line, spaceIndex)
                    Else
                        ' A miss restarts the scan at index 0. failCount counts every miss on the
                        ' line and is not reset by later inserts, and the line is given up after
                        ' ColumnWidth misses.
                        loopExit = 0
                        failCount += 1
                        If failCount >= Main.Common.Settings.Main.Document.ColumnWidth Then
                            Exit Do
                        End If
                    End If
                Loop

            End If

            newLine &= line & vbCrLf

        Next

        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

#End Region

#Region "Indenting"

    ''' <summary>
    ''' Adds one indent unit before each non-empty line, and leaves empty lines empty so no
    ''' whitespace-only lines are created.
    ''' </summary>
    Friend Shared Function Indent(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newLine As String = ""

        Dim line As String = ""
        Dim pad As String = ""

        ' The indent is TabWidth spaces, or in tab mode one tab character.
        If Main.Common.Settings.Main.Document.TabIsSpaces Then
            'Spaces
            pad = pad.PadLeft(Main.Common.Settings.Main.Document.TabWidth)
        Else
            'Tabs
            pad = vbTab
        End If

        For Each l As String In lines

            If l.Length > 0 Then
                line = pad & l
            Else
                line = l
            End If

            newLine &= line & vbCrLf

        Next

        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Removes at most one indent unit from the front of each line. With TabWidth 4, six leading
    ''' spaces become two, two leading spaces are both removed, and a line starting with neither a
    ''' space nor a tab is unchanged.
    ''' </summary>
    Friend Shared Function Unindent(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newLine As String = ""

        Dim line As String = ""

        Dim c As Integer
        Dim tabWidth As Integer = Main.Common.Settings.Main.Document.TabWidth

        Dim char2Remove As String = ""

        For Each l As String In lines

            line = l

            ' Only the kind of character that starts the line is removed, up to TabWidth spaces or
            ' one tab. With TabWidth 4, " " & vbTab & "x" loses just the space.
            If line.StartsWith(" ") Then
                char2Remove = " "
            ElseIf line.StartsWith(vbTab) Then
                char2Remove = vbTab
            Else
                char2Remove = Nothing
            End If

            ' Spaces can take up to TabWidth passes, one character per pass, but a tab ends the
            ' loop after one removal. If TabWidth is zero or less, the loop does not run and
            ' nothing is removed.
            For c = 1 To tabWidth
                If char2Remove IsNot Nothing Then
                    If line.StartsWith(char2Remove) Then
                        If line.Length > 0 Then line = line.Substring(1)
                        If char2Remove = vbTab Then Exit For
                    End If
                Else
                    Exit For
                End If
            Next

            newLine &= line & vbCrLf

        Next

        If newLine.Length >= 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

#Region "ShiftInder"

    ''' <summary>
    ''' Counts the leading spaces and tabs of previousLine, each tab counting as one, like a space.
    ''' Spaces are then added before each non-empty line whose own leading run is shorter;
    ''' indentation is never removed. With previousLine made of a tab, two spaces and "x", the count
    ''' is 3, so " y" becomes "   y".
    ''' </summary>
    Friend Shared Function IndentToMatchPreviousLine(ByVal previousLine As String, ByVal text As String) As String

        If text Is Nothing Then Return text

        Dim lines() As String = Engine.SplitAndClean(text)

        Dim newText As String = ""
        Dim lineCount As Integer

        Dim line As String = ""
        Dim pad As String = ""
        Dim leadSpaces As Integer

        For Each c As Char In previousLine
            If c = " "c Or c = vbTab Then leadSpaces += 1 Else Exit For
        Next

        For Each l As String In lines
            line = l
            ' leadSpaces is measured once, but each line's leading run is counted again from zero.
            lineCount = 0
            For Each c As Char In line
                If c = " "c Or c = vbTab Then
                    lineCount += 1
                Else
                    Exit For
                End If
            Next

            If line.Length > 0 Then
                If lineCount < leadSpaces Then
                    ' The added padding is always spaces, even when previousLine is indented with
                    ' tabs.
                    pad = Space(leadSpaces - lineCount)
                    line = pad & line
                End If
            Else
                line = l
            End If

            newText &= line & vbCrLf

        Next

        If newText.Length >= 2 Then newText = newText.Substring(0, newText.Length - 2)

        Return newText

    End Function

#End Region

#End Region

#Region "Sort & Reverse"

    ''' <summary>
    ''' Returns all lines, empty ones included, in reverse order joined with CRLF.
    ''' </summary>
    Friend Shared Function Reverse(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        If text.Length = 0 Then Return ""

        Dim lines() As String = Engine.SplitAndClean(text)
        Dim newLine As String = ""

        For c As Integer = lines.Length - 1 To 0 Step -1
            newLine &= lines(c) & vbCrLf
        Next

        If newLine.Length > 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Drops empty lines and sorts the rest with List.Sort's default string comparer.
    ''' </summary>
    Friend Shared Function SortAscending(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim lines() As String = Engine.SplitAndClean(text)
        Dim newLine As String = ""

        Dim arr As New List(Of String)
        For Each l As String In lines
            If l.Length > 0 Then arr.Add(l)
        Next

        Dim sn = New VellaZa.Suite.Core.Sorters.NaturalSort
        ' The default comparer is culture-sensitive and compares character by character, so
        ' "item10" sorts before "item2".
        arr.Sort()

        For Each s As String In arr
            newLine &= s & vbCrLf
        Next

        If newLine.Length > 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function

    ''' <summary>
    ''' Drops empty lines like SortAscending, but orders them with the SortDecending comparer
    ''' instead of the default one.
    ''' </summary>
    Friend Shared Function SortDecending(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim lines() As String = Engine.SplitAndClean(text)
        Dim newLine As String = ""
        Dim arr As New List(Of String)
        For Each l As String In lines
            If l.Length > 0 Then arr.Add(l)
        Next
        arr.Sort(New VellaZa.Suite.Core.Sorters.String.SortDecending)
        For Each s As String In arr
            newLine &= s & vbCrLf
        Next

        If newLine.Length > 2 Then newLine = newLine.Substring(0, newLine.Length - 2)

        Return newLine

    End Function


    ''' <summary>
    '''     Removes all carrige returns (line breaks).
    ''' </summary>
    Friend Shared Function RemoveLineBreaks(ByVal text As String) As String

        If text Is Nothing Then Return Nothing

        Dim c As String = text

        ' Picks one handling by what the text contains. If any CRLF is present, each CRLF becomes
        ' a space and any lone CR or LF is deleted, so "a" CRLF "b" LF "c" gives "a bc". Otherwise
        ' each CR becomes a space and each LF is deleted, and for LF-only text each LF becomes a
        ' space.
        If text.Contains(vbCrLf) Then
            'Word Processing (Dos)
            c = c.Replace(vbCrLf, " ")
            c = c.Replace(vbCr, "")
            c = c.Replace(vbLf, "")
        ElseIf text.Contains(vbCr) Then
            'Classic Macintosh (CR)
            c = c.Replace(vbCr, " ")
            c = c.Replace(vbLf, "")
        ElseIf text.Contains(vbLf) Then
            'Unix (LF)
            c = c.Replace(vbLf, " ")
        End If

        Return c

    End Function

#End Region

#Region "Shared Helpers"

    ''' <summary>
    ''' Finds next non space character. Used in JustifyFill.
    ''' </summary>
    Private Shared Function GetNextNonSpace(ByVal text As String, ByVal startIndex As Integer) As Integer

        ' Returns the index of the first character at or after startIndex that is not a space.
        ' JustifyFill calls it at the space it just inserted, so the next search starts past the
        ' gap it widened.
        For c As Integer = startIndex To text.Length
            If Not text.Substring(c, 1) = " " Then Return c
        Next
        Return startIndex
        ' Returns start not next

    End Function

#End Region

End Class
End Namespace
