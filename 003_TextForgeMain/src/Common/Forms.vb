Namespace Common

    Friend Class Forms

        Friend Shared Main As TextForge.Main.Forms.Main
        Friend Shared About As TextForge.Main.Forms.About

        ''' <summary>
        ''' A new About form is created on every call, shown modal over Main and disposed once
        ''' closed.
        ''' </summary>
        Friend Shared Sub ShowAbout()
            About = New TextForge.Main.Forms.About
            Using About
                About.ShowDialog(Main)
            End Using
        End Sub

    End Class

End Namespace
