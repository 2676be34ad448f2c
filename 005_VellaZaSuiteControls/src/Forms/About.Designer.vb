Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picProduct = New System.Windows.Forms.PictureBox()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblCompilationDate = New System.Windows.Forms.Label()
        Me.txtInformation = New System.Windows.Forms.TextBox()
        Me.lnkProductWebsite = New System.Windows.Forms.LinkLabel()
        Me.lnkProductForum = New System.Windows.Forms.LinkLabel()
        Me.lnkProductSupport = New System.Windows.Forms.LinkLabel()
        Me.lnkPublisherWebsite = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picProduct
        '
        Me.picProduct.Location = New System.Drawing.Point(12, 12)
        Me.picProduct.Name = "picProduct"
        Me.picProduct.Size = New System.Drawing.Size(64, 64)
        '
        'lblProduct
        '
        Me.lblProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblProduct.Location = New System.Drawing.Point(88, 12)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(340, 24)
        '
        'lblCompilationDate
        '
        Me.lblCompilationDate.Location = New System.Drawing.Point(88, 40)
        Me.lblCompilationDate.Name = "lblCompilationDate"
        Me.lblCompilationDate.Size = New System.Drawing.Size(340, 18)
        '
        'txtInformation
        '
        Me.txtInformation.Location = New System.Drawing.Point(88, 64)
        Me.txtInformation.Multiline = True
        Me.txtInformation.Name = "txtInformation"
        Me.txtInformation.ReadOnly = True
        Me.txtInformation.Size = New System.Drawing.Size(340, 80)
        '
        'lnkProductWebsite
        '
        Me.lnkProductWebsite.Location = New System.Drawing.Point(88, 152)
        Me.lnkProductWebsite.Name = "lnkProductWebsite"
        Me.lnkProductWebsite.Size = New System.Drawing.Size(340, 18)
        '
        'lnkProductForum
        '
        Me.lnkProductForum.Location = New System.Drawing.Point(88, 172)
        Me.lnkProductForum.Name = "lnkProductForum"
        Me.lnkProductForum.Size = New System.Drawing.Size(340, 18)
        Me.lnkProductForum.Text = "Forum"
        '
        'lnkProductSupport
        '
        Me.lnkProductSupport.Location = New System.Drawing.Point(88, 192)
        Me.lnkProductSupport.Name = "lnkProductSupport"
        Me.lnkProductSupport.Size = New System.Drawing.Size(340, 18)
        Me.lnkProductSupport.Text = "Support"
        '
        'lnkPublisherWebsite
        '
        Me.lnkPublisherWebsite.Location = New System.Drawing.Point(88, 212)
        Me.lnkPublisherWebsite.Name = "lnkPublisherWebsite"
        Me.lnkPublisherWebsite.Size = New System.Drawing.Size(340, 18)
        Me.lnkPublisherWebsite.Text = "Publisher"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(353, 257)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        '
        'About
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(440, 292)
        Me.Controls.Add(Me.picProduct)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.lblCompilationDate)
        Me.Controls.Add(Me.txtInformation)
        Me.Controls.Add(Me.lnkProductWebsite)
        Me.Controls.Add(Me.lnkProductForum)
        Me.Controls.Add(Me.lnkProductSupport)
        Me.Controls.Add(Me.lnkPublisherWebsite)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picProduct As System.Windows.Forms.PictureBox
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblCompilationDate As System.Windows.Forms.Label
    Friend WithEvents txtInformation As System.Windows.Forms.TextBox
    Friend WithEvents lnkProductWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkProductForum As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkProductSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPublisherWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class
End Namespace
