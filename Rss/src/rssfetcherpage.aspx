<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.RssFetcherPage" %>
<%@ Register TagPrefix="bel" Namespace="Bellano.RssFetcher" Assembly="Bellano" %>
<html>
<head><title>RSS Feed</title></head>
<body>
<bel:RSSFetcherControl id="RssFetcherControl1" runat="server" RssUrl="http://localhost:39990/rss/menu.xml" RssFetchInterval="2">
<HeaderTemplate><h1><a href="<%# HttpUtility.HtmlEncode(Container.Link) %>"><%# HttpUtility.HtmlEncode(Container.Title) %></a></h1><p><%# Container.Description %></p></HeaderTemplate>
<ItemTemplate><h2><a href="<%# HttpUtility.HtmlEncode(Container.Link) %>"><%# HttpUtility.HtmlEncode(Container.Title) %></a></h2><div><%# Container.Description %></div><p><%# HttpUtility.HtmlEncode(Container.PubDate) %></p><%# Container.Enc %></ItemTemplate>
<FooterTemplate><p>Fetched <%# Container.LastFetchTime %></p></FooterTemplate>
</bel:RSSFetcherControl>
</body>
</html>
