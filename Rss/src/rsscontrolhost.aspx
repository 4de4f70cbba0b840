<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.RSSControlHost" %>
<%@ Register TagPrefix="uc" TagName="RSS" Src="RSS.ascx" %>
<html>
<head><title>RSS Feed</title></head>
<body>
<uc:RSS id="rss1" runat="server" />
</body>
</html>
