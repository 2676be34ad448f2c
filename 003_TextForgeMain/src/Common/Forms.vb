Namespace Common

    Friend Class Forms

        Friend Shared Main As TextForge.Main.Forms.Main
        Friend Shared About As TextForge.Main.Forms.About

        ''' <summary>
        ''' A new About form is created on every call and shown modal over Main.
        ''' </summary>
        Friend Shared Sub ShowAbout()
            About = New TextForge.Main.Forms.About
            About.ShowDialog(Main)
        End Sub

    End Class

End Namespace
