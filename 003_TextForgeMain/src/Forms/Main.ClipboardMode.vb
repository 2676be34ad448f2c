' Explains clipboard mode when its status-strip indicator is clicked, then matches the indicator's
' visibility to the Ctrl key.
Imports VellaZa.Suite.Core
Imports VellaZa.Suite.Win32

Imports VellaZa.Suite.Controls
Imports VellaZa.Suite.FileSystem
Imports ScintillaNet

Namespace Forms
Partial Class Main
    Inherits System.Windows.Forms.Form

#Region " Events "

    Private Sub tssClipboardMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssClipboardMode.Click

        MessageBox.Show("Any selected text operations will be performed on the contents of the clipboard instead of the currently active document or text selection." + ControlChars.NewLine + ControlChars.NewLine + "Release the Control (Ctrl) key to disable the clipboard mode.", "Clipboard Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Ctrl is read after the modal dialog closes, so releasing Ctrl while the message was open
        ' hides the indicator at once.
        tssClipboardMode.Visible = My.Computer.Keyboard.CtrlKeyDown

    End Sub

#End Region

End Class
End Namespace
