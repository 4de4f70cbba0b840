<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.TPN" %>
<html>
<head><title>TPN</title></head>
<body>
<asp:Panel id="Panel1" runat="server"><asp:Label id="Label1" runat="server" Text="TPN" /></asp:Panel>
</body>
</html>
