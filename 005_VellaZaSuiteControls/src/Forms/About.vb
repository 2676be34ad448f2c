Namespace Forms
''' <summary>
''' The base About form of the suite's programs: the product's name, version, image, compilation
''' date and information, with links to its web pages.
''' </summary>
Partial Public Class About

#Region "Properties"

    ''' <summary>
    ''' The product's image, shown at the top left.
    ''' </summary>
    Public Property ProductImage() As Image
        Get
            Return picProduct.Image
        End Get
        Set(ByVal value As Image)
            picProduct.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Moves the image down (or up, when negative) from its place by this many pixels.
    ''' </summary>
    Public Property ProductImageOffsetY() As Integer
        Get
            Return picProduct.Top - 12
        End Get
        Set(ByVal value As Integer)
            picProduct.Top = 12 + value
        End Set
    End Property

    Public Property ProductWebsiteText() As String
        Get
            Return lnkProductWebsite.Text
        End Get
        Set(ByVal value As String)
            lnkProductWebsite.Text = value
        End Set
    End Property

    Public Property ProductForumLink() As String
    Public Property ProductSupportLink() As String
    Public Property PublisherWebsiteLink() As String

    Public Property CompilationDate() As String
        Get
            Return lblCompilationDate.Text
        End Get
        Set(ByVal value As String)
            lblCompilationDate.Text = value
        End Set
    End Property

    Public Property Information() As String
        Get
            Return txtInformation.Text
        End Get
        Set(ByVal value As String)
            txtInformation.Text = value
        End Set
    End Property

#End Region

#Region "Methods"

    Private Sub About_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = "About " & Application.ProductName
        lblProduct.Text = Application.ProductName & " v" & Application.ProductVersion
    End Sub

    ''' <summary>
    ''' Each link opens its address in the user's browser; the product website's text is its address.
    ''' </summary>
    Private Sub Link_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkProductWebsite.LinkClicked, lnkProductForum.LinkClicked, lnkProductSupport.LinkClicked, lnkPublisherWebsite.LinkClicked
        Dim links As New Dictionary(Of Object, String) From {{lnkProductWebsite, ProductWebsiteText}, {lnkProductForum, ProductForumLink}, {lnkProductSupport, ProductSupportLink}, {lnkPublisherWebsite, PublisherWebsiteLink}}
        VellaZa.Suite.FileSystem.General.LaunchBrowser(links(sender))
    End Sub

#End Region

End Class
End Namespace
