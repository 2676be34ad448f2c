''' <summary>
''' File icons as the shell shows them. The icons come from Icon.ExtractAssociatedIcon, which needs
''' no shell32.dll and so works under Mono too.
''' </summary>
Namespace Shell32
    Public Class Shell32
        ''' <summary>
        ''' Keeps one image a kind of file, keyed by the file's extension and the icon size, in an
        ''' ImageList whose images are width by height pixels.
        ''' </summary>
        Public Class SystemIconManager
            Private _imageList As New ImageList

            Public Sub New(ByVal width As Integer, ByVal height As Integer)
                _imageList.ColorDepth = ColorDepth.Depth32Bit
                _imageList.ImageSize = New Size(width, height)
            End Sub

            Public ReadOnly Property ImageList() As ImageList
                Get
                    Return _imageList
                End Get
            End Property

            ''' <summary>
            ''' Returns the index in ImageList of the icon of fileName, which must exist. The icon is
            ''' extracted only the first time that its kind of file is asked for.
            ''' </summary>
            Public Function GetIcon(ByVal fileName As String, ByVal flags As FileIcon.SHGetFileInfoConstants) As Integer
                Dim key As String = IO.Path.GetExtension(fileName).ToLower() & ":" & CInt(flags)
                If Not _imageList.Images.ContainsKey(key) Then
                    Using icon As Icon = Icon.ExtractAssociatedIcon(fileName)
                        _imageList.Images.Add(key, icon.ToBitmap())
                    End Using
                End If
                Return _imageList.Images.IndexOfKey(key)
            End Function
        End Class
    End Class

    Public Class FileIcon
        ''' <summary>
        ''' The SHGetFileInfo flag that chooses which icon of a file is wanted.
        ''' </summary>
        Public Enum SHGetFileInfoConstants As Integer
            Large = &H0
        End Enum
    End Class
End Namespace
