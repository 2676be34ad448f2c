' Represents one selectable scheme entry, built either from a scheme file path or as a placeholder
' with IsNone set. The constructor that takes a path derives the display name from the file name,
' and ToString supplies the display text. When IsNone is set, ToString shows a fixed label instead
' of the name.
Imports System.IO
Imports System.ComponentModel

Namespace Types

    Class ComboboxSchemeItem

#Region " Properties "

        <Browsable(True), Category(""), Description(""), DefaultValue("")>
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property
        Private _name As String = ""

        <Browsable(True), Category(""), Description(""), DefaultValue("")>
        Public Property Filename() As String
            Get
                Return _fileName
            End Get
            Set(ByVal value As String)
                _fileName = value
            End Set
        End Property
        Private _fileName As String = ""

        <Browsable(True), Category(""), Description(""), DefaultValue(False)>
        Public Property IsNone() As Boolean
            Get
                Return _IsNone
            End Get
            Set(ByVal value As Boolean)
                _IsNone = value
            End Set
        End Property
        Private _IsNone As Boolean

#End Region

#Region " Methods "

        ''' <summary>
        ''' Leaves Name and Filename as empty strings and IsNone False.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Example: "schemes\vb.xml" gives Name "vb", Filename keeps the full path, and IsNone
        ''' stays False.
        ''' </summary>
        Sub New(ByVal fileName As String)

            _name = Path.GetFileNameWithoutExtension(fileName)
            _fileName = fileName

        End Sub

        Public Overrides Function ToString() As String

            ' IsNone takes precedence, so a placeholder shows the fixed label whatever Name holds.
            If Not (IsNone) Then
                Return _name
            Else
                Return "Plain Text"
            End If

        End Function

#End Region

    End Class

End Namespace
