''' <summary>
''' Provides folder related utilities.
''' </summary>
Public Class Path

    ''' <summary>
    ''' Lists the files in a folder that match a pattern.
    ''' </summary>
    ''' <param name="folder">The folder to search.</param>
    ''' <param name="pattern">The file name pattern, e.g. "*.xml".</param>
    ''' <param name="fullPaths">True for full paths, False for the file names alone.</param>
    ''' <param name="searchOption">Whether the subfolders are searched too.</param>
    ''' <returns>The files found, in name order; none when the folder does not exist.</returns>
    Public Shared Function GetFiles(ByVal folder As String, ByVal pattern As String, ByVal fullPaths As Boolean, ByVal searchOption As IO.SearchOption) As List(Of String)
        Dim files As New List(Of String)
        If Not IO.Directory.Exists(folder) Then Return files

        For Each file As String In IO.Directory.GetFiles(folder, pattern, searchOption)
            files.Add(If(fullPaths, file, IO.Path.GetFileName(file)))
        Next

        files.Sort(StringComparer.OrdinalIgnoreCase)
        Return files
    End Function

End Class
