<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.NoMenu" %>
<html>
<head><title>No feed list</title></head>
<body>
<asp:Panel id="Panel1" runat="server">
<asp:Label id="Label1" runat="server" Text="There is no feed list yet." /><br />
<asp:Label id="Label2" runat="server" Text="You can start with the default list:" />
<a href="nomenu.aspx?mode=create">Create a default list</a>
</asp:Panel>
</body>
</html>
