<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss._rsspage" %>
<%@ Register TagPrefix="uc" TagName="RSS" Src="RSS.ascx" %>
<html>
<head><title>RSS Feed</title></head>
<body>
<asp:Label id="Label1" runat="server" />
<uc:RSS id="rss1" runat="server" />
</body>
</html>
