' Declares part of the main window form: a constructor that builds its controls, a Dispose
' override that releases the designer's component container before the base form, and WithEvents
' fields for menu items covering encoding and hashing conversions and help web links. Three more
' fields hold a flag, a document reference and a line length.
Imports TextForge.Main.Types
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports VellaZa.Update

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents menu field stays Nothing until it
    ''' assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, managed components are left alone, and components may be
            ' Nothing if no container-owned components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these items' events.
    ''' </summary>
    Friend WithEvents mnuText_Conversion_Encoding_FromBinary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Conversion_Encoding_ToHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_FromHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Conversion_Hashing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Hashing_MD5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_OnTheWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_OnTheWeb_TextForge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_OnTheWeb_Author As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_OnTheWeb_MoreSoftware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_OnTheWeb_TextForgeSupport As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields start as False, Nothing and 0 until assigned, so DocumentUnderMouse needs a
    ''' Nothing check before use.
    ''' </summary>
    Friend UserFired As Boolean
    Private DocumentUnderMouse As Types.Document
    Private OldLineLength As Integer

End Class
End Namespace
