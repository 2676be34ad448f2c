Imports VellaZa.Suite.Controls
Imports ScintillaNet
Namespace Forms
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuText_Indentation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Indentation_Indent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Indentation_Unindent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Ordering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Ordering_Reverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Generate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_HTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_HTML_UrlEncode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_HTML_UrlDecode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_HTML_HtmlEncode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_HTML_HtmlDecode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Conversion_HTML_HtmlPathEncode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_GetBytesAscii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_GetBytesUnicode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_GetBytesBigEndianUnicode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_GetBytesUtf8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_ToBase64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Conversion_Cipher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Cipher_Rot13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_FromBase64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssLineLength As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuHelp_CheckForUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabDocuments As System.Windows.Forms.TabControl
    Friend WithEvents tbrFile_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_RecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Indentation_MatchPreviousLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Paragraph_RemoveLinebreaks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrScheme As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrScheme_Selected As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tssClipboardMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctxDocuments As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxDocuments_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDocuments_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDocuments_CloseAllButThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxDocuments_CopyFullPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDocuments_OpenContainingFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDocuments_Filename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText_Other As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Other_RemoveDuplicates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText_Conversion_Encoding_ToBinary As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
