Imports System.IO
Imports System.Xml

Public Class Form1Tests
    Inherits InstallFolder

    ''' <summary>
    ''' Index i-1 holds row i's name box; the mixed casing of the names is kept exactly as listed.
    ''' </summary>
    Private Shared ReadOnly Names As String() = {"txtname1", "txtName2", "txtName3", "txtname4", "txtname5", "txtname6", "txtname7", "txtname8", "txtname9", "txtname10"}
    ''' <summary>
    ''' Index i-1 holds row i's check link, so row 1 uses lnkCheck1 while LinkLabel1 through
    ''' LinkLabel9 belong to rows 2 through 10.
    ''' </summary>
    Private Shared ReadOnly Checks As String() = {"lnkCheck1", "LinkLabel1", "LinkLabel2", "LinkLabel3", "LinkLabel4", "LinkLabel5", "LinkLabel6", "LinkLabel7", "LinkLabel8", "LinkLabel9"}

    ''' <summary>
    ''' Each test gets a freshly shown form, so the later Visible checks start from a visible
    ''' window.
    ''' </summary>
    Private Shared Function Open() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub LoadsTheTenRowsAndSaveWritesThemBack()
        Dim form = Open()
        ' Rows must load in Names order as "Feed 1" through "Feed 10".
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(i) "Feed " & i), Names.Select(Function(n) Find(Of TextBox)(form, n).Text))
        Assert.Equal("http://localhost:39990/rss/menu.xml", Find(Of TextBox)(form, "txtlink10").Text)
        Find(Of TextBox)(form, "txtName3").Text = "Third"
        Find(Of TextBox)(form, "txtlink3").Text = "http://third/"
        Using dialogs As New Dialogs(Dialogs.Reply(DialogResult.OK))
            Click(form, "Button1")
            ' Saving must show exactly one message, answered by the single queued OK reply.
            Assert.Equal({"Feeds Saved"}, dialogs.Texts)
        End Using
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(Folder, "feeds.xml"))
        Dim feeds = doc.SelectNodes("Feeds/Feed")
        Assert.Equal(10, feeds.Count)
        ' feeds(2) is the third Feed element, row 3, which carries its name in the Title attribute
        ' and its link as inner text.
        Assert.Equal("Third", feeds(2).Attributes("Title").Value)
        Assert.Equal("http://third/", feeds(2).InnerText)
    End Sub

    <Fact>
    Public Sub CloseAsksOnlyWhenARowChanged()
        Dim unchanged = Open()
        Using dialogs As New Dialogs()
            Click(unchanged, "Button2")
            Assert.Empty(dialogs.Texts)
        End Using
        ' An untouched form closes without any prompt.
        Assert.False(unchanged.Visible)
        Dim changed = Open()
        Find(Of TextBox)(changed, "txtlink5").Text = "http://changed/"
        ' Replies are consumed in order: No keeps the form open on the first click, and Yes lets
        ' the second click close it.
        Using dialogs As New Dialogs(Dialogs.Reply(DialogResult.No), Dialogs.Reply(DialogResult.Yes))
            Click(changed, "Button2")
            Assert.True(changed.Visible)
            Click(changed, "Button2")
            Assert.Equal("Are you sure you want to quit without saving any changed?", dialogs.Texts(0))
        End Using
        Assert.False(changed.Visible)
    End Sub

    <Fact>
    Public Sub EachCheckFeedLinkPreviewsItsOwnRow()
        Dim form = Open()
        For i = 1 To 10
            Find(Of TextBox)(form, "txtlink" & i).Text = "http://row/" & i
        Next
        For i = 1 To 10
            Dim link = Find(Of LinkLabel)(form, Checks(i - 1))
            Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
            Assert.Equal("http://row/" & i, Find(Of TextBox)(OpenFeedView(), "txtFeed").Text)
        Next
    End Sub

    <Fact>
    Public Sub Button3AppendsRowOneToTheMenuAndButton4DeletesIt()
        File.Copy(Path.Combine(Folder, "defmenu.xml"), Menu)
        Dim form = Open()
        Find(Of TextBox)(form, "txtname1").Text = "Row One"
        Find(Of TextBox)(form, "txtlink1").Text = "http://one/"
        Click(form, "Button3")
        Dim doc As New XmlDocument
        doc.Load(Menu)
        Dim last = doc.SelectSingleNode("RSS/channel/item[last()]")
        Assert.Equal("Row One", last.SelectSingleNode("title").InnerText)
        ' The item link is the row's URL appended as the feed query value.
        Assert.Equal("http://localhost/rss/rsspage.aspx?feed=http://one/", last.SelectSingleNode("link").InnerText)
        Click(form, "Button4")
        ' Button4 must remove the appended item, leaving only the copied menu's two titles.
        Assert.Equal({"The Windows Media Center Show", "Sample Blog"}, MenuTitles())
    End Sub
End Class
