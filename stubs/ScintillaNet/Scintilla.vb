' STAND-IN: a small replacement for the ScintillaNet editor control, which NuGet serves in no build
' that runs under Mono on Linux. It is a RichTextBox with only the members that textForge calls.
' The control keeps line breaks as LF inside, because Mono's text boxes count a CRLF as one
' position; its Text gives them back as the line break that the last text set used (CRLF at
' first, as Scintilla's on Windows). Undo and redo keep their own history of the text. Styles,
' margins and the caret line's colours are only kept, as drawing them is the real control's work.

''' <summary>
''' An editing control: the text, its selection, lines, caret, undo history, styles and language
''' scheme.
''' </summary>
Public Class Scintilla
    Inherits RichTextBox

    ''' <summary>
    ''' Raised after each repaint of the control, which Mono's text boxes do not raise themselves.
    ''' </summary>
    Public Shadows Event Paint As PaintEventHandler

    Private _eol As String = vbCrLf
    Private _selectionStart As Integer
    Private _selectionLength As Integer

    Public Sub New()
        WordWrap = False
        AcceptsTab = True
        HideSelection = False
        Selection = New Selection(Me)
        Lines = New LineCollection(Me)
        Caret = New Caret(Me)
        UndoRedo = New UndoRedo(Me)
        Styles = New StyleCollection(Me)
        Margins = New MarginCollection
        ConfigurationManager = New ConfigurationManager
    End Sub

    Public ReadOnly Property Selection As Selection
    Public Shadows ReadOnly Property Lines As LineCollection
    Public ReadOnly Property Caret As Caret
    Public ReadOnly Property UndoRedo As UndoRedo
    Public ReadOnly Property Styles As StyleCollection
    Public ReadOnly Property Margins As MarginCollection
    Public ReadOnly Property ConfigurationManager As ConfigurationManager

    Public Overrides Property Text As String
        Get
            Return FromControl(MyBase.Text)
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            ' The first kind of line break found becomes the one that Text gives back.
            If value.Contains(vbCrLf) Then
                _eol = vbCrLf
            ElseIf value.Contains(vbLf) Then
                _eol = vbLf
            ElseIf value.Contains(vbCr) Then
                _eol = vbCr
            End If
            UndoRedo.Change(Sub() SetBaseText(ToControl(value)))
        End Set
    End Property

    Friend Function GetBaseText() As String
        Return MyBase.Text
    End Function

    Friend Sub SetBaseText(ByVal text As String)
        MyBase.Text = text
    End Sub

    Friend Function FromControl(ByVal text As String) As String
        Return text.Replace(vbLf, _eol)
    End Function

    Friend Shared Function ToControl(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Return text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
    End Function

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        UndoRedo?.Record()
        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' Ctrl+Z and Ctrl+Y run this control's undo history; the text box's own undo never runs.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyData
            Case Keys.Control Or Keys.Z
                UndoRedo.Undo()
                e.Handled = True
            Case Keys.Control Or Keys.Y
                UndoRedo.Redo()
                e.Handled = True
        End Select
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
        _selectionStart = SelectionStart
        _selectionLength = SelectionLength
        MyBase.OnSelectionChanged(e)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' Mono raises no SelectionChanged when code moves the selection, so a move is looked for
        ' after each message, such as the paint that follows it.
        If SelectionStart <> _selectionStart OrElse SelectionLength <> _selectionLength Then OnSelectionChanged(EventArgs.Empty)
        If m.Msg = &HF Then
            Using g As Graphics = CreateGraphics()
                RaiseEvent Paint(Me, New PaintEventArgs(g, ClientRectangle))
            End Using
        End If
    End Sub

End Class

''' <summary>
''' The selected text, or the caret's place when nothing is selected.
''' </summary>
Public Class Selection
    Private ReadOnly _owner As Scintilla

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
        Range = New Range(owner)
    End Sub

    Public ReadOnly Property Range As Range

    ''' <summary>
    ''' Setting it replaces the selection, and the new text is left selected.
    ''' </summary>
    Public Property Text As String
        Get
            Return _owner.FromControl(_owner.SelectedText)
        End Get
        Set(ByVal value As String)
            Dim start As Integer = _owner.SelectionStart
            Dim inner As String = Scintilla.ToControl(value)
            _owner.UndoRedo.Change(Sub() _owner.SelectedText = inner)
            _owner.Select(start, inner.Length)
        End Set
    End Property

    Public ReadOnly Property Length As Integer
        Get
            Return Text.Length
        End Get
    End Property

    Public Sub Clear()
        _owner.SelectedText = ""
    End Sub
End Class

Public Class Range
    Private ReadOnly _owner As Scintilla

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
    End Sub

    Public ReadOnly Property StartingLine As Line
        Get
            Return _owner.Lines(_owner.GetLineFromCharIndex(_owner.SelectionStart))
        End Get
    End Property
End Class

Public Class LineCollection
    Private ReadOnly _owner As Scintilla

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Line
        Get
            Dim lines() As String = _owner.GetBaseText().Split(ControlChars.Lf)
            ' Every line but the last ends with a line break.
            Dim text As String = lines(index) & If(index < lines.Length - 1, vbLf, "")
            Return New Line(index, _owner.FromControl(text))
        End Get
    End Property
End Class

''' <summary>
''' One line of the text, with its line break.
''' </summary>
Public Class Line
    Friend Sub New(ByVal number As Integer, ByVal text As String)
        Me.Number = number
        Me.Text = text
    End Sub

    Public ReadOnly Property Number As Integer
    Public ReadOnly Property Text As String

    Public ReadOnly Property Length As Integer
        Get
            Return Text.Length
        End Get
    End Property
End Class

Public Class Caret
    Private ReadOnly _owner As Scintilla

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
    End Sub

    Public ReadOnly Property LineNumber As Integer
        Get
            Return _owner.GetLineFromCharIndex(_owner.SelectionStart)
        End Get
    End Property

    Public Property HighlightCurrentLine As Boolean
    Public Property CurrentLineBackgroundColor As Color
    Public Property CurrentLineBackgroundAlpha As Integer
End Class

''' <summary>
''' The undo history: each change of the text, and each setting of it by code, is one step.
''' </summary>
Public Class UndoRedo
    Private ReadOnly _owner As Scintilla
    Private ReadOnly _undo As New Stack(Of String)
    Private ReadOnly _redo As New Stack(Of String)
    Private _last As String = ""
    Private _paused As Boolean

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
    End Sub

    Public ReadOnly Property CanUndo As Boolean
        Get
            Return _undo.Count > 0
        End Get
    End Property

    Public ReadOnly Property CanRedo As Boolean
        Get
            Return _redo.Count > 0
        End Get
    End Property

    Public Sub Undo()
        If CanUndo Then Restore(_undo, _redo)
    End Sub

    Public Sub Redo()
        If CanRedo Then Restore(_redo, _undo)
    End Sub

    Public Sub EmptyUndoBuffer()
        _undo.Clear()
        _redo.Clear()
        _last = _owner.GetBaseText()
    End Sub

    ''' <summary>
    ''' Called on each change of the text: the text before it becomes an undo step.
    ''' </summary>
    Friend Sub Record()
        Dim current As String = _owner.GetBaseText()
        If _paused OrElse current = _last Then Return
        _undo.Push(_last)
        _redo.Clear()
        _last = current
    End Sub

    Private Sub Restore(ByVal from As Stack(Of String), ByVal [to] As Stack(Of String))
        [to].Push(_last)
        _last = from.Pop()
        Pause(Sub() _owner.SetBaseText(_last))
    End Sub

    ''' <summary>
    ''' Makes a change by code one undo step, also when it leaves the text as it was.
    ''' </summary>
    Friend Sub Change(ByVal apply As Action)
        _undo.Push(_last)
        _redo.Clear()
        Pause(apply)
        _last = _owner.GetBaseText()
    End Sub

    Private Sub Pause(ByVal apply As Action)
        _paused = True
        Try
            apply()
        Finally
            _paused = False
        End Try
    End Sub
End Class

Public Class Style
    Private ReadOnly _owner As Scintilla

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
    End Sub

    Public Property IsVisible As Boolean
    Public Property ForeColor As Color

    ''' <summary>
    ''' The font of the text; a style's font is applied to the whole control.
    ''' </summary>
    Public Property Font As Font
        Get
            Return _owner.Font
        End Get
        Set(ByVal value As Font)
            _owner.Font = value
        End Set
    End Property
End Class

Public Class StyleCollection
    Private ReadOnly _owner As Scintilla
    Private ReadOnly _styles As New Dictionary(Of Integer, Style)

    Friend Sub New(ByVal owner As Scintilla)
        _owner = owner
        LineNumber = New Style(owner)
    End Sub

    Public ReadOnly Property LineNumber As Style

    Default Public ReadOnly Property Item(ByVal index As Integer) As Style
        Get
            If Not _styles.ContainsKey(index) Then _styles(index) = New Style(_owner)
            Return _styles(index)
        End Get
    End Property
End Class

Public Class Margin
    Public Property Width As Integer
End Class

Public Class MarginCollection
    Private ReadOnly _margins As New Dictionary(Of Integer, Margin)

    Default Public ReadOnly Property Item(ByVal index As Integer) As Margin
        Get
            If Not _margins.ContainsKey(index) Then _margins(index) = New Margin
            Return _margins(index)
        End Get
    End Property
End Class

''' <summary>
''' Loads language schemes, named by their file names, from the folder CustomLocation.
''' </summary>
Public Class ConfigurationManager
    Private _language As String

    Public Property CustomLocation As String

    ''' <summary>
    ''' Setting it loads the scheme file of that name (name.xml) from CustomLocation. It throws
    ''' when there is no such file or it is not a scheme.
    ''' </summary>
    Public Property Language As String
        Get
            Return _language
        End Get
        Set(ByVal value As String)
            Dim file As String = IO.Path.Combine(CustomLocation, value & ".xml")
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("There is no scheme named " & value & " in " & CustomLocation, file)
            If Xml.Linq.XDocument.Load(file).Root.Name.LocalName <> "Scheme" Then Throw New Xml.XmlException(file & " is not a scheme")
            _language = value
        End Set
    End Property
End Class
