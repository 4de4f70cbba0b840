<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.RSSMenu" %>
<%@ Register TagPrefix="uc" TagName="Menu" Src="Menu.ascx" %>
<html>
<head><title>My Feeds</title></head>
<body>
<uc:Menu id="Menu1" runat="server" />
</body>
</html>
