Imports System.IO
Imports Xunit
Imports TextForge.Main

''' <summary>
''' The scheme box on the scheme toolbar.
''' </summary>
<Collection("ui")>
Public Class SchemeTests

    <Fact>
    Public Sub TheSchemeBoxSetsTheCurrentDocumentsSchemeAndPlainTextTheDefault()
        Using main = Ui.Start()
            ' FindStringExact gives the index of the item whose text matches exactly. Setting
            ' SelectedIndex raises the box's selection change, which Pump then lets the form
            ' handle.
            main.tbrScheme_Selected.SelectedIndex = main.tbrScheme_Selected.FindStringExact("VBScript")
            Ui.Pump()

            Assert.Equal("VBScript", Document.Handler.Current.Scheme.Name)
            ' The scheme is checked in two places: on the document and in the editor's lexer
            ' language.
            Assert.Equal("VBScript", Ui.Editor.ConfigurationManager.Language)

            ' Another document keeps its own scheme, and the box shows it on switching back.
            Dim vbDocument = Document.Handler.Current
            Ui.Click(main, "mnuFile_New")
            Assert.Equal("Plain Text", main.tbrScheme_Selected.Text)
            vbDocument.MenuItem.PerformClick()
            Assert.Equal("VBScript", main.tbrScheme_Selected.Text)

            ' Index 0 is Plain Text, which maps to a scheme with IsNone and the editor's "default"
            ' language.
            main.tbrScheme_Selected.SelectedIndex = 0
            Ui.Pump()
            Assert.True(Document.Handler.Current.Scheme.IsNone)
            Assert.Equal("default", Ui.Editor.ConfigurationManager.Language)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingSchemeShowsTheErrorOnTheStatusBar()
        ' Only the folder of the temporary file is used. Copying the schemes there lets this test
        ' delete one without touching the shared Schemes folder.
        Dim schemes As String = Path.GetDirectoryName(Ui.TempFile("x"))
        For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schemes"))
            IO.File.Copy(file, Path.Combine(schemes, Path.GetFileName(file)))
        Next
        Common.Locations.Path.Schemes = schemes
        ' The form is built directly because Ui.Start would point the Schemes path back at the
        ' shared folder.
        Dim main As New Forms.Main
        Try
            main.Show()
            Ui.Pump()
            ' XML.xml is deleted after the form has loaded, so the box still lists XML but its
            ' file is gone.
            IO.File.Delete(Path.Combine(schemes, "XML.xml"))

            main.tbrScheme_Selected.SelectedIndex = main.tbrScheme_Selected.FindStringExact("XML")
            Ui.Pump()

            Assert.StartsWith("There was an error setting the language scheme: ", main.tssGeneral.Text)
            ' The document still takes the chosen name even though loading its scheme failed.
            Assert.Equal("XML", Document.Handler.Current.Scheme.Name)
        Finally
            main.Dispose()
        End Try
    End Sub

End Class
