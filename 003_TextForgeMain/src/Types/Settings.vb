' Groups settings; the constructor creates default document settings, so Document starts non-null.
Namespace Types

    Public Class Settings

        Public Sub New()

            Me.Document = New SettingsClasses.Document

        End Sub

        Public Document As SettingsClasses.Document

    End Class

End Namespace
