Imports System.Xml

Public Class RSScreater
    ''' <summary>
    ''' One document is shared by every method; each method except CreateNew reloads it from the
    ''' path before working on it.
    ''' </summary>
    Dim xmldoc As System.Xml.XmlDocument

    Sub New()
        xmldoc = New System.Xml.XmlDocument
    End Sub
    ''' <summary>
    ''' Builds an RSS 0.91 channel with title, link, description, an empty language element and two
    ''' sample items, then writes it to path and returns it.
    ''' </summary>
    Function CreateNew(ByVal path As String, ByVal Server As String) As Xml.XmlDocument
        'declare neccary variables
        Dim node_channel, node_link, node_desc, node_lang As XmlElement
        Dim root As XmlElement
        Dim title As XmlElement
        Dim Attv As XmlAttribute

        'create the root element with its version attribute
        root = xmldoc.CreateElement("RSS")
        Attv = xmldoc.CreateAttribute("version")
        Attv.Value = "0.91"
        root.Attributes.Append(Attv)

        'create the channel element
        node_channel = xmldoc.CreateElement("channel")

        'create neccary elements for the channel
        title = xmldoc.CreateElement("title")
        node_link = xmldoc.CreateElement("link")
        node_desc = xmldoc.CreateElement("description")
        node_lang = xmldoc.CreateElement("language")

        'tidy up the set up ready to add it
        title.InnerText = "My RSS Reader - My Feeds"
        node_link.InnerText = "http://" & Server & "/rss/default.aspx"
        node_desc.InnerText = "Main list of RSS feeds for My RSS Reader"

        'attached them to the channel
        node_channel.AppendChild(title)
        node_channel.AppendChild(node_link)
        node_channel.AppendChild(node_desc)
        node_channel.AppendChild(node_lang)

        'DEMO, Main Listing first feed
        Dim item1 As XmlElement
        ' Item links go through the server's rsspage.aspx, with the real feed address as the feed
        ' query value.
        item1 = CreateFeedElement _
            ("The Windows Media Center Show", "http://" & Server & "/rss/rsspage.aspx?feed=http://podcast.example/feed/SyndicationService.asmx/GetRss", "Sample Windows Media Center Podcast Feed", "Blog")
        node_channel.AppendChild(item1)

        'DEMO, Main Listing second feed
        Dim item2 As XmlElement
        item2 = CreateFeedElement _
            ("Sample Blog", "http://" & Server & "/rss/rsspage.aspx?feed=http://spaces.msn.com/members/sampleuser/feed.rss", "Sample Geek and Windows Media Center Blog", "blog")
        node_channel.AppendChild(item2)

        'attaching into place
        root.AppendChild(node_channel)
        xmldoc.AppendChild(root)

        'save the xml
        xmldoc.Save(path)

        Return xmldoc
    End Function
    Function AppendNewFeed(ByVal title As String, ByVal link As String, ByVal desc As String, ByVal path As String, ByVal server As String, ByVal Cat As String) As Xml.XmlDocument

        'func needed to add a new item to the bottom of the xml list

        'load the xml doc
        xmldoc.Load(path)
        ' The XPath is case-sensitive and matches the "RSS" root that CreateNew writes.
        Dim feedroot As XmlNode = xmldoc.SelectSingleNode("RSS/channel")

        'local
        Dim newfeed As XmlElement
        Dim newlink As String

        'build the new link for downstream use
        newlink = "http://" & server & "/rss/rsspage.aspx?feed=" & link

        'add the new feed
        newfeed = CreateFeedElement(title, newlink, desc, Cat)
        feedroot.AppendChild(newfeed)

        'save the xml
        xmldoc.Save(path)
    End Function
    ''' <summary>
    ''' Removes only the first item whose title matches exactly, case included. The file is saved
    ''' even when nothing matched.
    ''' </summary>
    Function DeleteFeed(ByVal Title As String, ByVal path As String) As Boolean 'return false if bad, true if good
        xmldoc.Load(path) ' load it so we can work on the system

        Dim feedroot As XmlNode = xmldoc.SelectSingleNode("RSS/channel")
        Dim listfeed, listtitle As XmlNode
        Dim listfeeds As XmlNodeList = feedroot.SelectNodes("item")
        Dim done As Boolean = False
        For Each listfeed In listfeeds
            listtitle = listfeed.SelectSingleNode("title")
            ' Every item needs a title child, or listtitle is Nothing here and the comparison
            ' throws.
            If listtitle.InnerText = Title Then 'found a match
                feedroot.RemoveChild(listfeed) 'remove it, kill it, destroy it
                done = True
                Exit For 'were done here and clean up time
            End If
        Next
        xmldoc.Save(path)
        Return done
    End Function
    Function MoveFeedup(ByVal Title As String, ByVal path As String) As Boolean 'return false if bad, true if good
        xmldoc.Load(path) ' load it so we can work on the system

        Dim feedroot As XmlNode = xmldoc.SelectSingleNode("RSS/channel")
        Dim listfeed, listtitle As XmlNode
        Dim listfeeds As XmlNodeList = feedroot.SelectNodes("item")
        Dim done As Boolean = False
        For Each listfeed In listfeeds
            listtitle = listfeed.SelectSingleNode("title")
            If listtitle.InnerText = Title Then 'found a match
                Dim prevnode As XmlNode
                prevnode = listfeed.PreviousSibling
                ' The first item stays below the channel's own elements, and False is returned.
                If prevnode Is Nothing OrElse prevnode.Name <> "item" Then Exit For
                ' InsertBefore takes listfeed out of its current place first, so it swaps places
                ' with the item just above it.
                feedroot.InsertBefore(listfeed, prevnode) 'move up a node
                done = True
                Exit For 'were done here and clean up time
            End If
        Next
        xmldoc.Save(path)
        Return done
    End Function
    Function MoveDown(ByVal Title As String, ByVal Path As String) As Boolean
        xmldoc.Load(Path) ' load it so we can work on the system

        Dim feedroot As XmlNode = xmldoc.SelectSingleNode("RSS/channel")
        Dim listfeed, listtitle As XmlNode
        Dim listfeeds As XmlNodeList = feedroot.SelectNodes("item")
        Dim done As Boolean = False
        For Each listfeed In listfeeds
            listtitle = listfeed.SelectSingleNode("title")
            If listtitle.InnerText = Title Then 'found a match
                Dim nextnode As XmlNode
                nextnode = listfeed.NextSibling
                ' The last item stays last, and False is returned.
                If nextnode Is Nothing OrElse nextnode.Name <> "item" Then Exit For
                feedroot.InsertAfter(listfeed, nextnode) 'move down a node
                done = True
                Exit For 'were done here and clean up time
            End If
        Next
        xmldoc.Save(Path)
        Return done
    End Function
    ''' <summary>
    ''' The elements come from the shared document so they can be appended to it. Children are
    ''' always title, link, description, category.
    ''' </summary>
    Private Function CreateFeedElement(ByVal title As String, ByVal link As String, ByVal desc As String, ByVal Cat As String) As XmlElement
        'construct declaration of variables
        Dim node_item, node_title, node_link, node_desc As XmlElement
        Dim node_cat As XmlElement

        'build the item for new feed
        node_item = xmldoc.CreateElement("item")
        node_title = xmldoc.CreateElement("title")
        node_link = xmldoc.CreateElement("link")
        node_desc = xmldoc.CreateElement("description")
        node_cat = xmldoc.CreateElement("category")

        ' InnerText escapes markup, so a title with & or < is stored as plain text.
        node_title.InnerText = title
        node_link.InnerText = link
        node_desc.InnerText = desc
        node_cat.InnerText = Cat

        node_item.AppendChild(node_title)
        node_item.AppendChild(node_link)
        node_item.AppendChild(node_desc)
        node_item.AppendChild(node_cat)

        Return node_item
    End Function
End Class
