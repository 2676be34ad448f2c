''' <summary>
''' Provides general shell utilities.
''' </summary>
Public Class General

    ''' <summary>
    ''' Opens a page in the user's browser. On Windows the shell opens the address itself; under
    ''' Mono on Linux the shell never opens one, so xdg-open is started with it.
    ''' </summary>
    ''' <returns>True if the browser was started, False if it could not be.</returns>
    Public Shared Function LaunchBrowser(ByVal url As String) As Boolean
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start(New ProcessStartInfo("xdg-open", """" & url & """") With {.UseShellExecute = False})
            Else
                Process.Start(url)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
