''' <summary>
''' Asks the publisher's update server for a product's newest version and tells the user whether
''' a newer one than this is available.
''' </summary>
''' <remarks>The server answers GET {server}/version.php?id={productId} with the newest version as
''' plain text, such as "1.2", or with 404 Not Found for a product that it does not know.</remarks>
Public Class Updater

    Private ReadOnly _owner As IWin32Window
    Private ReadOnly _productId As String
    Private ReadOnly _server As String
    Private ReadOnly _productName As String
    Private ReadOnly _version As String

    Public Sub New(ByVal owner As IWin32Window, ByVal productId As String, ByVal server As String, ByVal productName As String, ByVal version As String)
        _owner = owner
        _productId = productId
        _server = server
        _productName = productName
        _version = version
    End Sub

    ''' <summary>
    ''' Checks for an update and shows the outcome in a message box over the owner.
    ''' </summary>
    Public Sub CheckForUpdate()
        Dim newest As String

        Try
            Using client As New Net.WebClient
                newest = client.DownloadString(_server.TrimEnd("/"c) & "/version.php?id=" & Uri.EscapeDataString(_productId)).Trim()
            End Using

            ' Versions such as "1.0." are compared without their trailing dots.
            If New Version(newest.TrimEnd("."c)) > New Version(_version.TrimEnd("."c)) Then
                MessageBox.Show(_owner, "A newer version of " & _productName & " is available: version " & newest & "." & vbNewLine & vbNewLine & "You have version " & _version.TrimEnd("."c) & ".", "Check For Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(_owner, "You have the newest version of " & _productName & ".", "Check For Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(_owner, "The check for an update could not be made." & vbNewLine & vbNewLine & "  Error: " & ex.Message, "Check For Update", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
