Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Xml

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs in a new install folder holding defmenu.xml and feeds.xml, as the program's
' working folder.
Public MustInherit Class InstallFolder
    Implements IDisposable
    ''' <summary>
    ''' A new GUID-named folder for each test instance, so the copied files and menu.xml never carry
    ''' over between tests.
    ''' </summary>
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    ''' <summary>
    ''' Captured before the constructor changes the working directory, so that Dispose can put it
    ''' back.
    ''' </summary>
    Private ReadOnly previous As String = Environment.CurrentDirectory

    Sub New()
        Directory.CreateDirectory(Folder)
        For Each name In {"defmenu.xml", "feeds.xml"}
            ' Both files are taken from the test output folder, so they must be deployed next to
            ' the test assembly.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(Folder, name))
        Next
        ' EditFeeds builds menu.xml and defmenu.xml paths from the working directory, so this
        ' points the form at the test folder.
        Environment.CurrentDirectory = Folder
    End Sub

    Protected ReadOnly Property Menu As String
        Get
            ' This is the same path that EditFeeds_Load puts into txtPath.
            Return Path.Combine(Folder, "menu.xml")
        End Get
    End Property

    Protected Function MenuTitles() As String()
        Dim doc As New XmlDocument
        doc.Load(Menu)
        Return doc.SelectNodes("RSS/channel/item/title").Cast(Of XmlNode)().Select(Function(n) n.InnerText).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a snapshot first, because disposing a form changes Application.OpenForms
        ' while the loop runs.
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        Environment.CurrentDirectory = previous
    End Sub
End Class

Public Class EditFeedsTests
    Inherits InstallFolder

    Private Function Open() As EditFeeds
        ' Copies the default list only if menu.xml is absent. Tests that write their own menu
        ' first keep it, and the form never shows its "create a default list" prompt.
        If Not File.Exists(Menu) Then File.Copy(Path.Combine(Folder, "defmenu.xml"), Menu)
        Dim form As New EditFeeds
        ' Show raises Load, which fills the list and the settings before Show returns.
        form.Show()
        Return form
    End Function

    ' The default list with a third feed appended, so that a feed has neighbours on both sides.
    Private Function OpenWithThirdFeed() As EditFeeds
        ' Appended to defmenu.xml before Open copies it, so the menu starts with three feeds and
        ' Third is last.
        Call New CreateRSS.RSScreater().AppendNewFeed("Third", "http://c/", "C", Path.Combine(Folder, "defmenu.xml"), "localhost:39990", "Cat")
        Return Open()
    End Function

    Private Shared Function List(ByVal form As EditFeeds) As ListView
        Return Find(Of ListView)(form, "lstFeeds")
    End Function

    Private Shared Function Rows(ByVal form As EditFeeds) As String()
        ' SubItems(0) holds the item text, so each row reads Title|Description|Link|Category.
        Return List(form).Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    Private Shared Function Selected(ByVal form As EditFeeds) As Integer
        ' Throws if nothing is selected. Tests call it only after a selection has been set.
        Return List(form).SelectedIndices(0)
    End Function

    <Fact>
    Public Sub OpensMenuWithFeedsCategoriesAndSettings()
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(Folder, "defmenu.xml"))
        Dim item = doc.SelectSingleNode("RSS/channel/item")
        ' Removing the first item's category checks that the form shows "No Category" instead of
        ' failing.
        item.RemoveChild(item.SelectSingleNode("category"))
        doc.Save(Menu)
        Dim form = Open()
        ' The link column holds only the text after "feed=", not the full server link stored in
        ' the file.
        Assert.Equal({"The Windows Media Center Show|Sample Windows Media Center Podcast Feed|http://podcast.example/feed/SyndicationService.asmx/GetRss|No Category",
                      "Sample Blog|Sample Geek and Windows Media Center Blog|http://spaces.msn.com/members/sampleuser/feed.rss|blog"}, Rows(form))
        Assert.Equal("localhost:39990", Find(Of TextBox)(form, "txtServer").Text)
        Assert.Contains("Version 1.00", Find(Of TextBox)(form, "txtAbout").Text)
    End Sub

    <Fact>
    Public Sub WithoutMenuYesCopiesTheDefaultList()
        ' Created without Open so no menu.xml exists. The prompt appears during Show, so the
        ' Dialogs answerer must already be running.
        Dim form As New EditFeeds
        Using dialogs As New Dialogs(Dialogs.Reply(DialogResult.Yes))
            form.Show()
            Assert.Equal(2, List(form).Items.Count)
            Assert.Equal(File.ReadAllText(Path.Combine(Folder, "defmenu.xml")), File.ReadAllText(Menu))
            Assert.Equal({"You have no feeds selected at the moment, would you like to create a default list?"}, dialogs.Texts)
        End Using
        ' With the path set to another folder that has no menu, the default list is copied there.
        Dim other = Path.Combine(Directory.CreateDirectory(Path.Combine(Folder, "other")).FullName, "menu.xml")
        ' Changes only where the form looks. The next reload reads from this empty folder.
        Find(Of TextBox)(form, "txtPath").Text = other
        List(form).Items(0).Selected = True
        ' No answers the delete confirmation, so nothing is deleted. The reload then finds no menu
        ' at the new path, and Yes copies the default list there.
        Using dialogs As New Dialogs(Dialogs.Reply(DialogResult.No), Dialogs.Reply(DialogResult.Yes))
            Click(form, "cmdDelete")
        End Using
        Assert.Equal(2, List(form).Items.Count)
        Assert.Equal(File.ReadAllText(Path.Combine(Folder, "defmenu.xml")), File.ReadAllText(other))
    End Sub

    <Fact>
    Public Sub WithoutMenuNoShowsMessageAndEndsTheProgram()
        ' The No answer ends the whole process, so the test assembly is run as a separate program
        ' with the test folder as its working directory. Its EndsProgram entry point answers the
        ' dialogs and prints the message.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FeedEdit.Tests.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Folder}
        Using p = Process.Start(start)
            Dim output = p.StandardOutput.ReadToEnd()
            ' Allows up to 60 seconds for the child process to exit after its output stream
            ' closes.
            Assert.True(p.WaitForExit(60000))
            Assert.Contains("You will be unable to use the system until you have a feed list", output)
        End Using
        ' Answering No must not create a menu file.
        Assert.False(File.Exists(Menu))
    End Sub

    <Fact>
    Public Sub NewFeedGetsDetailsAndSavesWithServerLinkAndCategory()
        ' A local listener serves /feed.xml as a small RSS document and any other path as HTML, so
        ' both a good feed and a non-feed page can be tried.
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:39996/")
        listener.Start()
        Dim server As New Thread(
            Sub()
                Try
                    While True
                        ' GetContext blocks until a request arrives. Stopping the listener in
                        ' Finally makes it throw HttpListenerException, which ends this background
                        ' loop.
                        Dim context = listener.GetContext()
                        Dim body = If(context.Request.Url.AbsolutePath = "/feed.xml",
                            "<rss version=""2.0""><channel><title>Served</title><description>Served feed</description></channel></rss>",
                            "<html><body>not a feed</body></html>")
                        Dim bytes = Text.Encoding.UTF8.GetBytes(body)
                        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                        context.Response.Close()
                    End While
                Catch ex As HttpListenerException
                End Try
            End Sub) With {.IsBackground = True}
        server.Start()
        Try
            Dim form = Open()
            Dim details As New List(Of String)
            ' Fills the link box, asks the edit form to fetch the feed, and records what the title
            ' and description boxes then hold.
            Dim getDetails = Sub(f As Form, link As String)
                                 Find(Of TextBox)(f, "txtLink").Text = link
                                 Click(f, "cmdget")
                                 details.Add(Find(Of TextBox)(f, "txtTitle").Text & "|" & Find(Of TextBox)(f, "txtdesc").Text)
                             End Sub
            Using dialogs As New Dialogs(
                Sub(f)
                    ' Nothing listens on port 1, so the first fetch fails to download. The HTML
                    ' page downloads but is not a feed. Only the third fetch fills the details.
                    getDetails(f, "http://localhost:1/none.xml")
                    getDetails(f, "http://localhost:39996/page.html")
                    getDetails(f, "http://localhost:39996/feed.xml")
                    Find(Of TextBox)(f, "txtCat").Text = "News"
                    Click(f, "cmdSave")
                End Sub, Dialogs.Reply(DialogResult.OK), Dialogs.Reply(DialogResult.OK))
                Click(form, "cmdNew")
                Assert.Equal("New Feed", dialogs.Texts(0))
                Assert.StartsWith("Unable to download information for your link", dialogs.Texts(1))
                Assert.StartsWith("Unable to get the details for this feed", dialogs.Texts(2))
            End Using
            ' Both failed fetches leave the title and description empty, so they record just the
            ' separator.
            Assert.Equal({"|", "|", "Served|Served feed"}, details)
            Assert.Equal("Served|Served feed|http://localhost:39996/feed.xml|News", Rows(form).Last())
            Dim doc As New XmlDocument
            doc.Load(Menu)
            ' The stored link is built from the server in the menu's settings, localhost:39990,
            ' not from the feed's own host.
            Assert.Equal("http://localhost:39990/rss/rsspage.aspx?feed=http://localhost:39996/feed.xml", doc.SelectSingleNode("RSS/channel/item[last()]/link").InnerText)
        Finally
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub NewFeedPreviewShowsAddressAndCancelWritesNothing()
        Dim form = Open()
        Dim before = File.ReadAllText(Menu)
        Dim preview As String = Nothing
        Using dialogs As New Dialogs(
            Sub(f)
                ' Previewing must show the typed address both in FeedView's text box and in the
                ' browser control it navigates.
                Find(Of TextBox)(f, "txtLink").Text = "http://localhost:39990/rss/menu.xml"
                Click(f, "cmdPreview")
                Dim view = OpenFeedView()
                preview = Find(Of TextBox)(view, "txtFeed").Text & "|" & view.Controls.OfType(Of AxSHDocVw.AxWebBrowser)().Single().Text
                ' Cancel closes the edit form, so the menu file and the list must stay as they
                ' were.
                Click(f, "cmdCancel")
            End Sub)
            Click(form, "cmdNew")
        End Using
        Assert.Equal("http://localhost:39990/rss/menu.xml|http://localhost:39990/rss/menu.xml", preview)
        Assert.Equal(before, File.ReadAllText(Menu))
        Assert.Equal(2, List(form).Items.Count)
    End Sub

    <Fact>
    Public Sub EditSavePutsTheChangedFeedBackInItsPlace()
        Dim form = OpenWithThirdFeed()
        Dim filled As String = Nothing
        Using dialogs As New Dialogs(
            Sub(f)
                ' Records the edit form's boxes in order title, link, description, category. This
                ' shows how EditInfo's arguments are routed, since the form passes the link and
                ' description columns in swapped order.
                filled = String.Join("|", {"txtTitle", "txtLink", "txtdesc", "txtCat"}.Select(Function(n) Find(Of TextBox)(f, n).Text))
                Find(Of TextBox)(f, "txtTitle").Text = "Changed"
                ' Saving adds the changed feed, and EditFeed then deletes the old one by title and
                ' moves the new one up from last place. With index 0 in a list of 3, that takes
                ' two MoveUp calls.
                Click(f, "cmdSave")
            End Sub)
            List(form).Items(0).Selected = True
            Click(form, "cmdEdit")
        End Using
        Assert.Equal("The Windows Media Center Show|http://podcast.example/feed/SyndicationService.asmx/GetRss|Sample Windows Media Center Podcast Feed|Blog", filled)
        Assert.Equal({"Changed", "Sample Blog", "Third"}, MenuTitles())
        Assert.Equal("Changed|Sample Windows Media Center Podcast Feed|http://podcast.example/feed/SyndicationService.asmx/GetRss|Blog", Rows(form)(0))
    End Sub

    <Fact>
    Public Sub EditByDoubleClickThenCancelLeavesTheFeedAsItWas()
        Dim form = OpenWithThirdFeed()
        Dim before = Rows(form)
        ' The edit form also shows the caption "New Feed", which is the only text recorded.
        Using dialogs As New Dialogs(Sub(f) Click(f, "cmdCancel"))
            List(form).Items(1).Selected = True
            ' A ListView has no PerformClick, so the protected OnDoubleClick is invoked to raise
            ' the DoubleClick event the form handles.
            Raise(List(form), "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({"New Feed"}, dialogs.Texts)
        End Using
        Assert.Equal(before, Rows(form))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesOnYesOnly()
        Dim form = Open()
        ' The first confirmation is answered No and the second Yes, so only the second delete
        ' removes a feed.
        Using dialogs As New Dialogs(Dialogs.Reply(DialogResult.No), Dialogs.Reply(DialogResult.Yes))
            List(form).Items(0).Selected = True
            Click(form, "cmdDelete")
            Assert.Equal(2, MenuTitles().Length)
            List(form).Items(0).Selected = True
            Click(form, "cmdDelete")
            Assert.Equal("Are you sure you want to delete The Windows Media Center Show", dialogs.Texts(0))
        End Using
        Assert.Equal({"Sample Blog"}, MenuTitles())
        Assert.Equal(1, List(form).Items.Count)
    End Sub

    <Fact>
    Public Sub ButtonsWithNothingSelectedAskForASelection()
        Dim form = Open()
        ' Selecting and then clearing leaves SelectedItems empty, which is the case each button
        ' checks first.
        List(form).Items(0).Selected = True
        List(form).Items(0).Selected = False
        Using dialogs As New Dialogs()
            ' With no handlers queued, Dialogs answers every warning with Cancel and records each
            ' text in click order.
            For Each name In {"cmdEdit", "cmdDelete", "Button1", "Button2"}
                Click(form, name)
            Next
            Assert.Equal({"Please select a feed to edit", "Please select a feed to delete", "Please select a feed to move", "Please select a feed to move"}, dialogs.Texts)
        End Using
        ' None of the four refused actions may change the file.
        Assert.Equal(2, MenuTitles().Length)
    End Sub

    <Fact>
    Public Sub UpAndDownMoveOnePlaceAndKeepTheSelection()
        Dim form = OpenWithThirdFeed()
        List(form).Items(2).Selected = True
        ' Third moves from index 2 to 1. The next two clicks move it to 0 and then stop, since
        ' index 0 cannot go higher, so the selection stays at 0.
        Click(form, "Button1")
        Assert.Equal({"The Windows Media Center Show", "Third", "Sample Blog"}, MenuTitles())
        Assert.Equal(1, Selected(form))
        Click(form, "Button1")
        Click(form, "Button1")
        Assert.Equal({"Third", "The Windows Media Center Show", "Sample Blog"}, MenuTitles())
        Assert.Equal(0, Selected(form))
        ' Down moves Third from 0 to 1. The next two clicks move it to 2 and then stop at the last
        ' index.
        Click(form, "Button2")
        Assert.Equal({"The Windows Media Center Show", "Third", "Sample Blog"}, MenuTitles())
        Assert.Equal(1, Selected(form))
        Click(form, "Button2")
        Click(form, "Button2")
        Assert.Equal({"The Windows Media Center Show", "Sample Blog", "Third"}, MenuTitles())
        Assert.Equal("Third", List(form).SelectedItems(0).Text)
    End Sub

    <Fact>
    Public Sub SettingsSaveWritesTheServerName()
        Dim form = Open()
        ' The server box sits on the second tab, so that tab is shown before editing it.
        Find(Of TabControl)(form, "TabControl1").SelectedIndex = 1
        Find(Of TextBox)(form, "txtServer").Text = "other:8080"
        ' cmdSave writes the new server into RSS/Settings/Server and saves the whole menu file.
        Click(form, "cmdSave")
        Dim doc As New XmlDocument
        doc.Load(Menu)
        Assert.Equal("other:8080", doc.SelectSingleNode("RSS/Settings/Server").InnerText)
    End Sub
End Class
