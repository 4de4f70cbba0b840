' A modal form for adding or editing one RSS feed entry. NewFeed opens it empty and EditInfo opens
' it filled in; both record the server and path in labels before showing it. The get button reads
' the link as XML to fill in title and description, and Save sends every field to
' RSScreater.AppendNewFeed.
Imports CreateRSS
Imports System.Xml
Partial Public Class EditFeed
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveFeed()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Arguments go in the order title, link, description, path, server, category, with path and
    ''' server taken from the labels set when the form was opened.
    ''' </summary>
    Private Sub SaveFeed()
        Dim objrss As New RSScreater
        objrss.AppendNewFeed(txtTitle.Text, txtLink.Text, txtdesc.Text, lblpath.Text, lblServer.Text, txtCat.Text)
    End Sub
    Public Sub NewFeed(ByVal server As String, ByVal path As String)
        lblServer.Text = server
        lblpath.Text = path
        Me.ShowDialog()
    End Sub

    Private Sub cmdget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdget.Click
        Dim XML As New XmlDocument
        ' Clearing the resolver keeps DTDs and external entities named inside the feed from being
        ' fetched.
        XML.XmlResolver = Nothing
        Try
            XML.Load(txtLink.Text)
        Catch ex As Exception
            MessageBox.Show("Unable to download information for your link" & Environment.NewLine & ex.Message, "RSS Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        Try
            ' A missing channel, title or description node makes a later line throw, caught below.
            ' If only description is missing, the title has already been filled in.
            Dim RSSNode As XmlNode = XML.SelectSingleNode("rss/channel")
            Dim description As XmlNode
            Dim RSStitle As XmlNode = RSSNode.SelectSingleNode("title")
            description = RSSNode.SelectSingleNode("description")
            Me.txtTitle.Text = RSStitle.InnerText
            Me.txtdesc.Text = description.InnerText
        Catch ex As Exception
            MessageBox.Show("Unable to get the details for this feed" & Environment.NewLine & ex.Message, "mNewsCenter Feed Edit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub EditFeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' An empty original link means no values were recorded, as after NewFeed, so Cancel just
        ' closes. Otherwise the recorded values are put back and saved again.
        If lblOrgURL.Text = "" Then
            Me.Close()
            Exit Sub
        End If
        Me.txtTitle.Text = lblOrgTitle.Text
        Me.txtdesc.Text = lblOrgDesc.Text
        Me.txtLink.Text = lblOrgURL.Text
        Me.txtCat.Text = lblOrgCat.Text
        SaveFeed()
        Me.Close()
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Dim previewframe As New FeedView
        ' Previews the link as currently typed, even if unsaved.
        previewframe.ShowFeed(txtLink.Text)
    End Sub

    Private Sub txtLink_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLink.TextChanged
        ' Nothing in this form disables these buttons again.
        cmdPreview.Enabled = True
        cmdget.Enabled = True
        cmdSave.Enabled = True
    End Sub
    Public Sub EditInfo(ByVal Title As String, ByVal URL As String, ByVal Description As String, ByVal Server As String, ByVal Path As String, ByVal Cat As String)
        txtTitle.Text = Title
        txtdesc.Text = Description
        txtLink.Text = URL
        lblServer.Text = Server
        lblpath.Text = Path
        Me.txtCat.Text = Cat
        ' The lblOrg labels keep the values as opened so Cancel can restore them.
        Me.lblOrgURL.Text = URL
        Me.lblOrgDesc.Text = Description
        Me.lblOrgCat.Text = Cat
        Me.lblOrgTitle.Text = Title
        Me.ShowDialog()
    End Sub
End Class
