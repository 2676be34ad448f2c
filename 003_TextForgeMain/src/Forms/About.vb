Namespace Forms
''' <summary>
''' Provides an implementation of the About form.
''' </summary>
Friend Class About

#Region "Methods"

    ''' <summary>
    ''' Handles the initialisation of the form.
    ''' </summary>
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These values are assigned on every Load, so each new About instance gets them.
        ProductForumLink = "http://forum.publisher.example"
        ProductSupportLink = "http://software.publisher.example/support.php?id=textforge"
        PublisherWebsiteLink = "http://www.publisher.example"
        ProductWebsiteText = "http://software.publisher.example"
        CompilationDate = "20th March, 2009."
        Information = "textForge uses the Scintilla component"
    End Sub

    ''' <summary>
    ''' Properly destroys this object if a new instance is required. 
    ''' </summary>
    ''' <remarks>This is a standard behaviour for modality.</remarks>
    Private Sub About_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The shared reference is cleared so the next request builds a new About form rather than
        ' reusing this closed one.
        Common.Forms.About = Nothing
    End Sub

#End Region

End Class
End Namespace
