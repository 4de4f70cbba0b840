Imports System.IO
Imports System.Xml

''' <summary>
''' Each test gets its own instance of this class and so its own temp file name, which keeps the
''' tests from reading or writing each other's menu files.
''' </summary>
Public Class RSScreaterTests
    Private ReadOnly path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")

    ''' <summary>
    ''' Returns the item titles in document order, so the array asserts below check both which feeds
    ''' exist and their order.
    ''' </summary>
    Private Function Titles() As String()
        Dim doc As New XmlDocument
        doc.Load(path)
        Return doc.SelectNodes("RSS/channel/item/title").Cast(Of XmlNode)().Select(Function(n) n.InnerText).ToArray()
    End Function

    <Fact>
    Public Sub CreateNewWritesChannelAndTwoSamples()
        Call New RSScreater().CreateNew(path, "host:1")
        Dim doc As New XmlDocument
        doc.Load(path)
        Assert.Equal("0.91", doc.SelectSingleNode("RSS/@version").Value)
        Dim channel = doc.SelectSingleNode("RSS/channel")
        Assert.Equal("My RSS Reader - My Feeds", channel.SelectSingleNode("title").InnerText)
        Assert.Equal("http://host:1/rss/default.aspx", channel.SelectSingleNode("link").InnerText)
        Assert.Equal("Main list of RSS feeds for My RSS Reader", channel.SelectSingleNode("description").InnerText)
        ' The language element must be present even though it is written empty.
        Assert.Equal("", channel.SelectSingleNode("language").InnerText)
        Assert.Equal({"The Windows Media Center Show", "Sample Blog"}, Titles())
        ' Only the prefix is checked. The feed address follows "feed=", which is the part
        ' EditFeeds.Openmenuxml cuts out for its link column.
        Assert.StartsWith("http://host:1/rss/rsspage.aspx?feed=", channel.SelectSingleNode("item/link").InnerText)
    End Sub

    <Fact>
    Public Sub AppendNewFeedAddsLastWithServerLinkAndCategory()
        Call New RSScreater().CreateNew(path, "host")
        ' The server passed here differs from the one given to CreateNew, and the expected link
        ' shows that each new item uses the server passed at append time.
        Call New RSScreater().AppendNewFeed("New", "http://x/f.xml", "Desc", path, "srv:2", "News")
        Dim doc As New XmlDocument
        doc.Load(path)
        Dim last = doc.SelectSingleNode("RSS/channel/item[last()]")
        Assert.Equal("New", last.SelectSingleNode("title").InnerText)
        Assert.Equal("http://srv:2/rss/rsspage.aspx?feed=http://x/f.xml", last.SelectSingleNode("link").InnerText)
        Assert.Equal("Desc", last.SelectSingleNode("description").InnerText)
        Assert.Equal("News", last.SelectSingleNode("category").InnerText)
    End Sub

    <Fact>
    Public Sub DeleteFeedRemovesOnlyFirstExactMatch()
        Dim x As New RSScreater
        x.CreateNew(path, "host")
        ' This makes two items titled "Sample Blog". Deleting that title removes only the first
        ' one, so the appended copy is left second.
        x.AppendNewFeed("Sample Blog", "a", "", path, "host", "")
        Assert.True(x.DeleteFeed("Sample Blog", path))
        Assert.Equal({"The Windows Media Center Show", "Sample Blog"}, Titles())
        Dim before = File.ReadAllText(path)
        ' The match is case-sensitive, so a lowercase title finds nothing, returns False and
        ' leaves the file exactly as it was.
        Assert.False(x.DeleteFeed("sample blog", path))
        Assert.Equal(before, File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub MoveFeedupAndMoveDownSwapWithNeighbour()
        Dim x As New RSScreater
        x.CreateNew(path, "host")
        x.AppendNewFeed("Third", "c", "", path, "host", "")
        ' With three items, moving the last one up swaps it with its upper neighbour. Moving the
        ' first one down then swaps the top two.
        Assert.True(x.MoveFeedup("Third", path))
        Assert.Equal({"The Windows Media Center Show", "Third", "Sample Blog"}, Titles())
        Assert.True(x.MoveDown("The Windows Media Center Show", path))
        Assert.Equal({"Third", "The Windows Media Center Show", "Sample Blog"}, Titles())
        Dim before = File.ReadAllText(path)
        ' Third is now first and Sample Blog is last, so both moves are refused, return False and
        ' leave the file unchanged.
        Assert.False(x.MoveFeedup("Third", path))
        Assert.False(x.MoveDown("Sample Blog", path))
        Assert.Equal(before, File.ReadAllText(path))
    End Sub
End Class
