<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss._default" %>
<html>
<head><title>My RSS Reader</title></head>
<body>
<asp:Panel id="Panel1" runat="server"><asp:Label id="Label1" runat="server" /></asp:Panel>
</body>
</html>
