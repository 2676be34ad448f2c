' Updates the main form's status strip and scheme selector, and may be called from any thread for
' status text. Status runs directly on the UI thread and otherwise re-invokes itself there through
' Main.Invoke, so controls are only touched on their own thread. Its shorter overloads pass
' Nothing for the parts that should keep their current text. DisplayActiveLanguage picks a
' scheme's entry by exact name, or the first entry when none matches, with Main.UserFired held
' False during the change.
Namespace Common

    Friend Class Gui

        Friend Shared FileIconsManager As New VellaZa.Suite.Win32.Shell32.Shell32.SystemIconManager(16, 16)

        Private Delegate Sub StatusCallBack(ByVal generalText As String, ByVal lineLength As String, ByVal selectionLength As String)

        Friend Shared Sub Status(ByVal generalText As String, ByVal lineLength As String, ByVal selectionLength As String)

            If Not Forms.Main.InvokeRequired Then

                If Not generalText Is Nothing Then Forms.Main.tssGeneral.Text = generalText
                If Not lineLength Is Nothing Then Forms.Main.tssLineLength.Text = "Line Length: " & lineLength
                If Not selectionLength Is Nothing Then Forms.Main.tssSelectionLength.Text = selectionLength

            Else

                Dim d As New Gui.StatusCallBack(AddressOf Status)

                ' The array supplies StatusCallBack's three parameters in order, and Invoke waits
                ' until the UI thread has run Status with them.
                Forms.Main.Invoke(d, New String() {generalText, lineLength, selectionLength})

            End If

        End Sub

        ''' <summary>
        ''' In the two-argument form, the second value goes to the selection label, not to the line
        ''' length. For example, Status("Ready", "5") leaves tssLineLength as it was.
        ''' </summary>
        Friend Shared Sub Status(ByVal generalText As String, ByVal selectionLength As String)
            Status(generalText, Nothing, selectionLength) : End Sub

        Friend Shared Sub Status(ByVal generalText As String)
            Status(generalText, Nothing, Nothing) : End Sub

        Friend Shared Sub DisplayActiveLanguage(scheme As TextForge.Main.Types.ComboboxSchemeItem)

            Forms.Main.UserFired = False

            If scheme Is Nothing Then
                Forms.Main.tbrScheme_Selected.SelectedIndex = 0
            Else

                Dim index As Integer = Forms.Main.tbrScheme_Selected.FindStringExact(scheme.Name)

                If index >= 0 Then Forms.Main.tbrScheme_Selected.SelectedIndex = index Else Forms.Main.tbrScheme_Selected.SelectedIndex = 0

            End If

            Forms.Main.UserFired = True

        End Sub

    End Class

End Namespace
