''' <summary>
''' Reads and writes whole files as text.
''' </summary>
Public Class File

    Public Class Input

        ''' <summary>
        ''' Reads a whole file as text; the encoding is taken from its byte order mark, else UTF-8.
        ''' </summary>
        Public Shared Function FileToString(ByVal fileName As String) As String
            Return IO.File.ReadAllText(fileName)
        End Function

    End Class

    Public Class Output

        ''' <summary>
        ''' Writes text to a file, replacing what it held.
        ''' </summary>
        ''' <returns>True if the file was written, False if the write failed.</returns>
        Public Shared Function StringToFile(ByVal fileName As String, ByVal text As String) As Boolean
            Try
                IO.File.WriteAllText(fileName, text)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Class
