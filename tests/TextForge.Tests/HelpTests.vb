Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports TextForge.Main

''' <summary>
''' The Help menu, with the stand-ins of stubs/ for the browser and the update server.
''' </summary>
<Collection("ui")>
Public Class HelpTests

    ''' <summary>
    ''' Resolved once for the whole class by the Shared initializer. BrowserLog and the
    ''' update-server test both build their paths from it.
    ''' </summary>
    Private Shared ReadOnly Stubs As String = FindStubs()

    ''' <summary>
    ''' Walks up from the test binary's folder, one parent at a time, until it reaches a folder that
    ''' holds "stubs", for example bin/Debug/net, then bin/Debug, then bin, then the project folder.
    ''' Above the root, GetDirectoryName returns Nothing, so Path.Combine throws instead of the loop
    ''' going on forever.
    ''' </summary>
    Private Shared Function FindStubs() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            ' TrimEnd comes first because BaseDirectory ends with a separator.
            ' GetDirectoryName("a/b/") gives "a/b" back, so without the trim the first step would
            ' not move up at all.
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(folder, "stubs")
    End Function

    ''' <summary>
    ''' Points the browser stand-in at a new log, and gives back the addresses that it logs.
    ''' </summary>
    Private Shared Function BrowserLog() As Func(Of Integer, String())
        ' Each call gets its own new temporary folder, so a test reads only the entries written
        ' after it began.
        Dim log As String = Ui.TempFile("xdg-open.log")
        ' Environment variables set here are inherited by every process the run starts afterwards,
        ' so the xdg-open found through PATH sees this log's path.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        ' PATH belongs to the whole process and this runs once per test. The StartsWith check
        ' keeps it from gaining one more stubs entry on each call. Putting stubs first makes its
        ' xdg-open win over any other on PATH.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Stubs) Then Environment.SetEnvironmentVariable("PATH", Stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' The returned function polls up to 100 times at 50 ms, about 5 seconds, until the log has
        ' at least count lines. It then returns whatever lines exist, so a missing browser call
        ' fails an assertion instead of hanging.
        Return Function(count)
                   For i As Integer = 1 To 100
                       If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= count Then Exit For
                       Threading.Thread.Sleep(50)
                   Next
                   ' When nothing was logged, an empty array gives a length of 0 rather than an
                   ' exception.
                   Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
               End Function
    End Function

    <Fact>
    Public Sub EachOnTheWebItemOpensItsOwnPageInTheBrowser()
        ' Each wait below asks for one more line than the last, so a click's browser call has
        ' landed before the next click. That keeps the log in click order for the final
        ' comparison.
        Dim opened = BrowserLog()
        Using main = Ui.Start()
            Ui.Click(main, "mnuHelp_OnTheWeb_TextForge")
            Assert.Equal(1, opened(1).Length)
            Ui.Click(main, "mnuHelp_OnTheWeb_TextForgeSupport")
            Assert.Equal(2, opened(2).Length)
            Ui.Click(main, "mnuHelp_OnTheWeb_Author")
            Assert.Equal(3, opened(3).Length)
            Ui.Click(main, "mnuHelp_OnTheWeb_MoreSoftware")

            Assert.Equal({"http://software.vendor.example/?id=textforge", "http://software.vendor.example/support.php?id=textforge", "http://www.vendor.example", "http://software.vendor.example"}, opened(4))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsValuesItsLinksOpenAndItCloses()
        Dim opened = BrowserLog()
        Using main = Ui.Start()
            Dim about As Forms.About = Nothing
            Dim imageSize As Size
            ' The handler must be armed before the click, because Ui.Click does not return until
            ' the modal About form closes; the timer fires inside that modal loop.
            Ui.WhenDialogOpens(Sub(f)
                                   about = CType(f, Forms.About)
                                   ' While the form is open it is registered in
                                   ' Common.Forms.About; the assertion after closing checks that
                                   ' the entry has been cleared.
                                   Assert.Same(about, Common.Forms.About)
                                   imageSize = about.ProductImage.Size
                                   Dim forum = f.Controls.OfType(Of LinkLabel).First(Function(l) l.Text = "Forum")
                                   ' LinkLabel has no public way to raise LinkClicked, so the
                                   ' protected OnLinkClicked is invoked through reflection with
                                   ' the label's first link, as a user's click would raise it.
                                   GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forum, {New LinkLabelLinkClickedEventArgs(forum.Links(0))})
                                   ' Closing ends the modal loop, which lets Ui.Click return and
                                   ' the assertions below run.
                                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Close").PerformClick()
                               End Sub)
            Ui.Click(main, "mnuHelp_About")

            Assert.Equal("http://forum.publisher.example", about.ProductForumLink)
            Assert.Equal("http://software.publisher.example/support.php?id=textforge", about.ProductSupportLink)
            Assert.Equal("http://www.publisher.example", about.PublisherWebsiteLink)
            Assert.Equal("http://software.publisher.example", about.ProductWebsiteText)
            Assert.Equal("20th March, 2009.", about.CompilationDate)
            Assert.Equal("textForge uses the Scintilla component", about.Information)
            Assert.Equal(New Size(64, 64), imageSize)
            ' Only the Forum link was clicked, so exactly one logged address is awaited.
            Assert.Equal({"http://forum.publisher.example"}, opened(1))
            Assert.Null(Common.Forms.About)
            Assert.False(about.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdateTellsOfANewerVersionTheNewestOrThatItCouldNotCheck()
        ' The served version 1.1 is above the running 1.0 shown in the title, so the first check
        ' must report a newer version.
        Dim versions As String = Ui.TempFile("versions.txt", "textforge 1.1" & vbLf)
        ' Port 0 asks the system for a free port. The listener stops at once so the server can
        ' bind that same port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        ' With UseShellExecute off, python3 is started directly with these arguments. The quotes
        ' keep each path a single argument.
        Dim server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" --port {1} --data ""{2}""", Path.Combine(Stubs, "update-server", "server.py"), port, versions)) With {.UseShellExecute = False})
        ' The proxy variable sends the program's HTTP requests to the local server on that port.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Try
            ' Polls for up to about 5 seconds until the server accepts a connection. A
            ' SocketException only means it is not listening yet.
            For i As Integer = 1 To 100
                Try
                    Using New TcpClient("127.0.0.1", port)
                    End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(50)
                End Try
            Next

            Using main = Ui.Start()
                Dim message = Ui.WhenMessageBoxOpens()
                Ui.Click(main, "mnuHelp_CheckForUpdate")
                Assert.Contains("A newer version of textForge is available: version 1.1.", message())

                ' The server was given the file's path, so rewriting the file to 1.0, equal to the
                ' running version, changes the next answer to "newest".
                File.WriteAllText(versions, "textforge 1.0" & vbLf)
                message = Ui.WhenMessageBoxOpens()
                Ui.Click(main, "mnuHelp_CheckForUpdate")
                Assert.Contains("You have the newest version of textForge.", message())

                ' Waiting for exit makes sure the port refuses connections before the third check,
                ' so that check reports that it could not be made.
                server.Kill()
                server.WaitForExit()
                message = Ui.WhenMessageBoxOpens()
                Ui.Click(main, "mnuHelp_CheckForUpdate")
                Assert.Contains("The check for an update could not be made.", message())
            End Using
        Finally
            ' Runs even when an assertion failed, so no server process outlives the test; the
            ' HasExited check skips a second kill after the one in the test body.
            If Not server.HasExited Then server.Kill()
        End Try
    End Sub

End Class
