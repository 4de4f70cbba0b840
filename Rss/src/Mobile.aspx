<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.Mobile" %>
<html>
<head><title>Mobile</title></head>
<body>
<asp:HyperLink id="HyperLink1" runat="server" NavigateUrl="mobilerss.aspx?feed=http://localhost:39990/rss/menu.xml" Text="My Feeds" />
</body>
</html>
