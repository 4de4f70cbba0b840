' Edits ten feed entries kept in feeds.xml in the current working directory, where each entry is a
' Feed element with a title attribute and a link as its inner text. On load, LoadXML copies the
' entries into ten pairs of name and link text boxes. SaveFeeds rebuilds the whole document from
' those boxes and overwrites the file. The txtChanged text box acts as an unsaved-edits flag: any
' edit to a name or link box sets it to "yes", while loading and a successful save set it back to
' "no", and the close button reads it before quitting.
Imports System.Xml
Public Class Form1

   Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Application.EnableVisualStyles()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadXML()
        ' This must run after LoadXML, because filling the boxes fires txtTextChanged and sets the
        ' flag to "yes" even though nothing has been edited.
        txtChanged.Text = "no"
    End Sub
    Private Sub LoadXML()
        Try
            Dim xdoc As New XmlDocument
            Dim feedtitles As XmlNodeList

            ' The path is built from Environment.CurrentDirectory at call time, so the file read
            ' depends on the process working directory and not on where the program lives.
            xdoc.Load(Environment.CurrentDirectory & "\feeds.xml")
            ' Selects the Feed children of a root Feeds element in document order, so box N shows
            ' the Nth Feed.
            feedtitles = xdoc.SelectNodes("Feeds/Feed")

            ' Attributes(0) takes the first attribute whatever its name, and SaveFeeds writes
            ' Title as the only attribute. With fewer than ten Feed nodes, Item returns Nothing
            ' and the next access throws. All names are filled before any link, so a file with
            ' seven feeds fills names 1 to 7, then fails on Item(7) and leaves every link box
            ' untouched.
            txtname1.Text = feedtitles.Item(0).Attributes(0).Value
            txtName2.Text = feedtitles.Item(1).Attributes(0).Value
            txtName3.Text = feedtitles.Item(2).Attributes(0).Value
            txtname4.Text = feedtitles.Item(3).Attributes(0).Value
            txtname5.Text = feedtitles.Item(4).Attributes(0).Value
            txtname6.Text = feedtitles.Item(5).Attributes(0).Value
            txtname7.Text = feedtitles.Item(6).Attributes(0).Value
            txtname8.Text = feedtitles.Item(7).Attributes(0).Value
            txtname9.Text = feedtitles.Item(8).Attributes(0).Value
            txtname10.Text = feedtitles.Item(9).Attributes(0).Value

            ' InnerText joins all text inside the Feed element, which for files written by
            ' SaveFeeds is just the link.
            txtlink1.Text = feedtitles.Item(0).InnerText
            txtlink2.Text = feedtitles.Item(1).InnerText
            txtlink3.Text = feedtitles.Item(2).InnerText
            txtlink4.Text = feedtitles.Item(3).InnerText
            txtlink5.Text = feedtitles.Item(4).InnerText
            txtlink6.Text = feedtitles.Item(5).InnerText
            txtlink7.Text = feedtitles.Item(6).InnerText
            txtlink8.Text = feedtitles.Item(7).InnerText
            txtlink9.Text = feedtitles.Item(8).InnerText
            txtlink10.Text = feedtitles.Item(9).InnerText

        Catch ex As Exception
            ' A missing file, malformed XML or too few entries all end up here, and the form still
            ' opens with whatever boxes were filled before the failure.
            MessageBox.Show("Unable to open your feed file" & Environment.NewLine & ex.Message)

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveFeeds()
    End Sub
    ''' <summary>
    ''' Builds a new document instead of editing the loaded one, so anything in feeds.xml beyond
    ''' these ten entries is dropped. For example, a file with twelve Feed elements is saved back
    ''' with ten, and any extra attributes are lost.
    ''' </summary>
    Private Sub SaveFeeds()
        Try
            Dim xdoc As New XmlDocument
            Dim xroot As XmlElement = xdoc.CreateElement("Feeds")
            Dim xentry, xentry2, xentry3, xentry4, xentry5, xentry6, xentry7, xentry8, xentry9, xentry10 As XmlElement
            Dim xtitle, xtitle2, xtitle3, xtitle4, xtitle5, xtitle6, xtitle7, xtitle8, xtitle9, xtitle10 As XmlAttribute

            'node section
            xentry = xdoc.CreateElement("Feed")
            xentry2 = xdoc.CreateElement("Feed")
            xentry3 = xdoc.CreateElement("Feed")
            xentry4 = xdoc.CreateElement("Feed")
            xentry5 = xdoc.CreateElement("Feed")
            xentry6 = xdoc.CreateElement("Feed")
            xentry7 = xdoc.CreateElement("Feed")
            xentry8 = xdoc.CreateElement("Feed")
            xentry9 = xdoc.CreateElement("Feed")
            xentry10 = xdoc.CreateElement("Feed")

            'attributes for each node
            xtitle = xdoc.CreateAttribute("Title")
            xtitle2 = xdoc.CreateAttribute("Title")
            xtitle3 = xdoc.CreateAttribute("Title")
            xtitle4 = xdoc.CreateAttribute("Title")
            xtitle5 = xdoc.CreateAttribute("Title")
            xtitle6 = xdoc.CreateAttribute("Title")
            xtitle7 = xdoc.CreateAttribute("Title")
            xtitle8 = xdoc.CreateAttribute("Title")
            xtitle9 = xdoc.CreateAttribute("Title")
            xtitle10 = xdoc.CreateAttribute("Title")

            'text for node ranges
            xentry.InnerText = txtlink1.Text
            ' Assigning InnerText and Value stores the text as data, so a link containing & is
            ' written escaped and reads back unchanged through InnerText.
            xtitle.Value = txtname1.Text
            xentry.Attributes.Append(xtitle)
            xroot.AppendChild(xentry)

            xentry2.InnerText = txtlink2.Text
            xtitle2.Value = txtName2.Text
            xentry2.Attributes.Append(xtitle2)
            xroot.AppendChild(xentry2)

            xentry3.InnerText = txtlink3.Text
            xtitle3.Value = txtName3.Text
            xentry3.Attributes.Append(xtitle3)
            xroot.AppendChild(xentry3)

            xentry4.InnerText = txtlink4.Text
            xtitle4.Value = txtname4.Text
            xentry4.Attributes.Append(xtitle4)
            xroot.AppendChild(xentry4)

            xentry5.InnerText = txtlink5.Text
            xtitle5.Value = txtname5.Text
            xentry5.Attributes.Append(xtitle5)
            xroot.AppendChild(xentry5)

            xentry6.InnerText = txtlink6.Text
            xtitle6.Value = txtname6.Text
            xentry6.Attributes.Append(xtitle6)
            xroot.AppendChild(xentry6)

            xentry7.InnerText = txtlink7.Text
            xtitle7.Value = txtname7.Text
            xentry7.Attributes.Append(xtitle7)
            xroot.AppendChild(xentry7)

            xentry8.InnerText = txtlink8.Text
            xtitle8.Value = txtname8.Text
            xentry8.Attributes.Append(xtitle8)
            xroot.AppendChild(xentry8)

            xentry9.InnerText = txtlink9.Text
            xtitle9.Value = txtname9.Text
            xentry9.Attributes.Append(xtitle9)
            xroot.AppendChild(xentry9)

            xentry10.InnerText = txtlink10.Text
            xtitle10.Value = txtname10.Text
            xentry10.Attributes.Append(xtitle10)
            xroot.AppendChild(xentry10)

            ' The root is attached only after all ten entries are added, and no XML declaration is
            ' written, so the saved file starts directly with the Feeds element.
            xdoc.AppendChild(xroot)
            xdoc.Save(Environment.CurrentDirectory & "\feeds.xml")
            MessageBox.Show("Feeds Saved", "RSS Feeds Editor", MessageBoxButtons.OK)
            ' The flag is cleared only after Save succeeds, so a failed save keeps the
            ' unsaved-changes warning active.
            txtChanged.Text = "no"
        Catch ex As Exception
            MessageBox.Show("Sorry,unable to save your feed settings" & Environment.NewLine & ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This is an exact, case-sensitive match on "yes", which is the only value txtTextChanged
        ' writes. Any other text closes the form without asking.
        If txtChanged.Text = "yes" Then
            If MessageBox.Show("Are you sure you want to quit without saving any changed?", "RSS Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Each click creates a new FeedView and passes the first link box's text as typed, even if it
    ''' is empty. The nine LinkLabel handlers below do the same for links 2 to 10, with LinkLabel1
    ''' mapped to link 2.
    ''' </summary>
    Private Sub lnkCheck1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheck1.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink1.Text)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink2.Text)

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink3.Text)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink4.Text)

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink5.Text)

    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink6.Text)
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink7.Text)
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink8.Text)

    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked

        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink9.Text)

    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Dim myShowFeed As New FeedView
        myShowFeed.ShowFeed(txtlink10.Text)

    End Sub

    ''' <summary>
    ''' One handler covers all twenty name and link boxes. It fires on changes made in code as well
    ''' as typing, which is why Form1_Load and SaveFeeds reset the flag afterwards.
    ''' </summary>
    Private Sub txtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlink1.TextChanged, txtlink2.TextChanged, txtlink3.TextChanged, txtlink4.TextChanged, txtlink5.TextChanged, txtlink6.TextChanged, txtlink7.TextChanged, txtlink8.TextChanged, txtlink9.TextChanged, txtlink10.TextChanged, txtname1.TextChanged, txtName2.TextChanged, txtName3.TextChanged, txtname4.TextChanged, txtname5.TextChanged, txtname6.TextChanged, txtname7.TextChanged, txtname8.TextChanged, txtname9.TextChanged, txtname10.TextChanged
        txtChanged.Text = "yes"
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        ' Process.Start hands the address to the shell, which opens it with the system's default
        ' handler.
        System.Diagnostics.Process.Start("http://blog.example/support")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim mycreate As New CreateRSS.RSScreater
        ' This always uses the first entry's name and link plus the text of TextBox1, writing to
        ' menu.xml in the working directory. The last two arguments are fixed strings.
        mycreate.AppendNewFeed(txtname1.Text, txtlink1.Text, TextBox1.Text, Environment.CurrentDirectory & "\menu.xml", "localhost", "Blog")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim mycreate As New CreateRSS.RSScreater
        ' Removes by the first entry's name only, so it works on whatever the user has typed in
        ' txtname1, saved or not.
        mycreate.DeleteFeed(txtname1.Text, Environment.CurrentDirectory & "\menu.xml")

    End Sub
End Class
