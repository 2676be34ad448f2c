' Holds the application's fixed folders, files and web addresses as shared members of nested
' classes. Schemes sit beside the executable. Settings.xml lives in a textForge folder under the
' user's roaming application data.
Namespace Common

    Friend Class Locations

        Friend Class Path

            Friend Shared Application As String = Windows.Forms.Application.StartupPath
            Friend Shared ApplicationData As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "textForge")
            ''' <summary>
            ''' Shared field initializers run in textual order, so Application is already set when
            ''' this combines it.
            ''' </summary>
            Friend Shared Schemes As String = System.IO.Path.Combine(Application, "Schemes")

        End Class

        Friend Class File

            Friend Shared Settings As String = System.IO.Path.Combine(Path.ApplicationData, "Settings.xml")

        End Class

        Friend Class Web

            Friend Const Application As String = "http://software.vendor.example/?id=textforge"
            Friend Const Forum As String = "http://forum.vendor.example"
            Friend Const Support As String = "http://software.vendor.example/support.php?id=textforge"
            Friend Const Publisher As String = "http://www.vendor.example"
            Friend Const Software As String = "http://software.vendor.example"

        End Class

    End Class

End Namespace
