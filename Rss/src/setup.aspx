<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.setup" %>
<html>
<head><title>Setup</title></head>
<body>
<asp:Panel id="Panel1" runat="server">
<asp:Label id="Label1" runat="server" Text="Setup" /><br />
<asp:Label id="Label2" runat="server" Text="Edit your feeds with Feed Edit." />
</asp:Panel>
</body>
</html>
