' Holds editor defaults for documents: column width 80, tab width 2, and tabs kept as tab
' characters. Each field initializer matches its DefaultValue attribute, so a property grid shows
' these starting values as unchanged.
Imports System.ComponentModel

Namespace Types.SettingsClasses

    Public Class Document

#Region " Properties "

        <Browsable(True), Category(""),
        Description(""),
        DefaultValue(80)>
        Public Property ColumnWidth() As Integer
            Get
                Return _columnWidth
            End Get
            Set(ByVal value As Integer)
                _columnWidth = value
            End Set
        End Property
        ''' <summary>
        ''' Keep this initializer equal to DefaultValue(80); if they differ, a property grid reports
        ''' the starting value as modified.
        ''' </summary>
        Private _columnWidth As Integer = 80


        <Browsable(True), Category(""), Description(""), DefaultValue(2)>
        Public Property TabWidth() As Integer
            Get
                Return _tabWidth
            End Get
            Set(ByVal value As Integer)
                _tabWidth = value
            End Set
        End Property
        Private _tabWidth As Integer = 2


        <Browsable(True), Category(""), Description(""), DefaultValue(False)>
        Public Property TabIsSpaces() As Boolean
            Get
                Return _tabIsSpaces
            End Get
            Set(ByVal value As Boolean)
                _tabIsSpaces = value
            End Set
        End Property
        ''' <summary>
        ''' A Boolean field starts False, which already matches DefaultValue(False), so it needs no
        ''' initializer.
        ''' </summary>
        Private _tabIsSpaces As Boolean

#End Region

#Region " Methods "

        Sub New()



        End Sub

#End Region

    End Class

End Namespace
