Public Class FeedView
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FeedView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub ShowFeed(ByVal URI As String)
        web.Navigate2(URI)
        txtFeed.Text = URI
        ' Show is non-modal, so ShowFeed returns at once; calling it again reuses this same
        ' window.
        Show()
    End Sub

    Private Sub web_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles web.Enter

    End Sub
End Class
