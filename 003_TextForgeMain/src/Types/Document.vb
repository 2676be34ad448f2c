' Holds the state of one open document: a unique identifier, its file path, the chosen scheme, and
' the editor control, tab page and menu item tied to it. The identifier is generated once, at
' construction, as a new GUID string. FilePath and FileExtension are not stored; they are computed
' from FileName on each read, so they always follow the current FileName. A new instance has no
' FileName until one is assigned.
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel
Imports ScintillaNet

Namespace Types

    Class Document

#Region " Properties "

        <Description("")>
        <DefaultValue("")>
        <Category("")>
        <Browsable(True)>
        Public Property Guid() As String
            Get
                Return Me._guid
            End Get
            Set(ByVal value As String)
                Me._guid = value
            End Set
        End Property
        Private _guid As String

        <Description("")>
        <Category("")>
        <Browsable(True)>
        Public Property FileName() As String
            Get
                Return Me._fileName
            End Get
            Set(ByVal value As String)
                Me._fileName = value
            End Set
        End Property
        Private _fileName As String

        <Description("")>
        <Category("")>
        <Browsable(True)>
        Public ReadOnly Property FilePath() As String
            Get
                ' Path.GetDirectoryName returns Nothing when FileName is Nothing, as for a new
                ' unsaved document; "docs\a.txt" yields "docs".
                Return Path.GetDirectoryName(Me._fileName)
            End Get
        End Property

        <Description("")>
        <DefaultValue("")>
        <Category("")>
        <Browsable(True)>
        Public ReadOnly Property FileExtension() As String
            Get
                ' Path.GetExtension keeps the leading dot, so "a.txt" yields ".txt"; a name
                ' without an extension yields an empty string.
                Return Path.GetExtension(Me._fileName)
            End Get
        End Property

        <Description("")>
        <DefaultValue("")>
        <Category("")>
        <Browsable(True)>
        Public Property Scheme() As ComboboxSchemeItem
            Get
                Return Me._scheme
            End Get
            Set(ByVal value As ComboboxSchemeItem)
                Me._scheme = value
            End Set
        End Property
        Private _scheme As ComboboxSchemeItem

        Public Property Scintilla() As Scintilla
            Get
                Return Me._scintilla
            End Get
            Set(ByVal value As Scintilla)
                Me._scintilla = value
            End Set
        End Property
        Private _scintilla As Scintilla

        Public Property TabPage() As TabPage
            Get
                Return Me._tabPage
            End Get
            Set(ByVal value As TabPage)
                Me._tabPage = value
            End Set
        End Property
        Private _tabPage As TabPage

        Public Property MenuItem() As ToolStripMenuItem
            Get
                Return Me._menuItem
            End Get
            Set(ByVal value As ToolStripMenuItem)
                Me._menuItem = value
            End Set
        End Property
        Private _menuItem As ToolStripMenuItem

#End Region

#Region " Methods "

        Public Sub New()

            ' Each instance gets its own identifier in the hyphenated 36-character form, which
            ' tells apart documents that share a file name or have none.
            Me._guid = System.Guid.NewGuid().ToString
            ' Nothing marks the document as not yet tied to a file; FilePath and FileExtension
            ' then return Nothing as well.
            _fileName = Nothing

        End Sub

#End Region

    End Class

End Namespace
