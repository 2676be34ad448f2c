Namespace Document
''' <summary>
''' Provides the standard scheme-based functions (execution and interrogation).
''' </summary>
Friend Class Scheme

#Region "Methods"

    ''' <summary>
    ''' Returns the scheme name based on the notion of the specified extension.
    ''' </summary>
    ''' <param name="extension">Extension value, e.g. - ".txt".</param>
    ''' <returns>String containing the name of the scheme that maps to the specified extension.</returns>
    Friend Shared Function GetSchemeByExtension(ByVal [extension] As String) As String
        ' Matching ignores case and expects the leading dot, as in ".TXT". An empty extension
        ' falls through to "Default", and Nothing fails on ToLower.
        Select Case [extension].ToLower()
            Case ".xml", ".vbproj", ".csproj"
                Return "XML"
            Case ".html", ".htm", ".php"
                Return "HTML"
            Case ".js", ".javascript"
                Return "JavaScript"
            Case ".mssql"
                Return "MSSQL"
            Case ".pgsql", ".sql"
                Return "PGSQL"
            Case ".cs"
                Return "CS"
            Case ".vb"
                Return "VBScript"
            Case Else
                ' Any unlisted extension maps to "Default".
                Return "Default"
        End Select
    End Function

#End Region

End Class
End Namespace
