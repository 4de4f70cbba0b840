<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.MobileRSS" %>
<%@ Register TagPrefix="uc" TagName="MobileRSS" Src="mobilerss.ascx" %>
<html>
<head><title>RSS Feed</title></head>
<body>
<asp:Panel id="Panel1" runat="server"><uc:MobileRSS id="mobilersscontrol1" runat="server" /></asp:Panel>
</body>
</html>
