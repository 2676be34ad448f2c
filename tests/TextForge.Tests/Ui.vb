Imports System.IO
Imports System.Reflection
Imports TextForge.Main

''' <summary>
''' Starts textForge's main form as the program does, drives it and answers the dialogs that it
''' opens.
''' </summary>
Friend Class Ui

    ''' <summary>
    ''' A new main form, created, shown and loaded as at start, with one new document.
    ''' </summary>
    Friend Shared Function Start() As Forms.Main
        Common.Locations.Path.Schemes = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schemes")
        Common.Settings.Main = New Types.Settings
        Dim main As New Forms.Main
        main.Show()
        Pump()
        ' With no window manager under Xvfb, the X server gives the window the keyboard.
        Keys("windowfocus", main.Handle.ToString())
        Return main
    End Function

    Friend Shared ReadOnly Property Editor As ScintillaNet.Scintilla
        Get
            Return Document.Handler.Current.Scintilla
        End Get
    End Property

    ''' <summary>
    ''' Clicks the menu item or toolbar button of that name on the main form.
    ''' </summary>
    Friend Shared Sub Click(ByVal main As Forms.Main, ByVal itemName As String)
        Item(main, itemName).PerformClick()
        Pump()
    End Sub

    Friend Shared Function Item(ByVal main As Forms.Main, ByVal itemName As String) As ToolStripItem
        Return CType(GetType(Forms.Main).GetProperty(itemName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), ToolStripItem)
    End Function

    ''' <summary>
    ''' Lets the form handle its pending messages, such as paints and key presses.
    ''' </summary>
    Friend Shared Sub Pump()
        For i As Integer = 1 To 8
            Application.DoEvents()
            Threading.Thread.Sleep(15)
        Next
    End Sub

    ''' <summary>
    ''' Sends keys to the focused window through the X server, as a user's keyboard does.
    ''' </summary>
    Friend Shared Sub Keys(ByVal ParamArray xdotoolArguments() As String)
        Process.Start(New ProcessStartInfo("xdotool", String.Join(" ", xdotoolArguments)) With {.UseShellExecute = False}).WaitForExit()
        Pump()
    End Sub

    ''' <summary>
    ''' Hands a shortcut key from the editor to the form, as the message loop does with a key press;
    ''' Application.DoEvents, which the tests pump with, skips that step.
    ''' </summary>
    Friend Shared Sub Shortcut(ByVal main As Forms.Main, ByVal keyData As System.Windows.Forms.Keys)
        Dim m As Message = Message.Create(Editor.Handle, &H100, IntPtr.Zero, IntPtr.Zero)
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, New Object() {m, keyData})
        Pump()
    End Sub

    ''' <summary>
    ''' Raises a mouse-down of that button on the middle of a document's tab.
    ''' </summary>
    Friend Shared Sub MouseDownOnTab(ByVal main As Forms.Main, ByVal index As Integer, ByVal button As MouseButtons)
        Dim r As Rectangle = main.tabDocuments.GetTabRect(index)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.tabDocuments, {New MouseEventArgs(button, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)})
        Pump()
    End Sub

    ''' <summary>
    ''' Calls answer with the first modal form that opens while the caller waits in a modal call.
    ''' </summary>
    Friend Shared Sub WhenDialogOpens(ByVal answer As Action(Of Form))
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not known.Contains(f) AndAlso f.Visible AndAlso f.Modal Then
                                           timer.Dispose()
                                           answer(f)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next save dialog, or the open dialog when button is "Open", with that file name.
    ''' </summary>
    Friend Shared Sub WhenFileDialogOpens(ByVal fileName As String, Optional ByVal button As String = "Save")
        WhenDialogOpens(Sub(f)
                            f.Controls.OfType(Of ComboBox).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = fileName
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>
    ''' Closes the next message box, and gives back its caption and text once it has closed.
    ''' </summary>
    Friend Shared Function WhenMessageBoxOpens() As Func(Of String)
        Dim seen As String = Nothing
        WhenDialogOpens(Sub(f)
                            ' Mono's message box draws its text itself, from a field of its form.
                            seen = f.Text & ": " & String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f)))
                            f.Close()
                        End Sub)
        Return Function() seen
    End Function

    ''' <summary>
    ''' A file of that name in a new temporary folder, holding text, or not written when text is
    ''' Nothing.
    ''' </summary>
    Friend Shared Function TempFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "textForge.tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        If text IsNot Nothing Then IO.File.WriteAllText(file, text)
        Return file
    End Function

End Class
