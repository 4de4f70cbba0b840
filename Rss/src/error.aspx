<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss._Error" %>
<html>
<head><title>Error</title></head>
<body>
<asp:Panel id="Panel1" runat="server"><asp:Label id="lblError" runat="server" /></asp:Panel>
<asp:Panel id="Panel2" runat="server"><asp:Label id="lbldetail" runat="server" /></asp:Panel>
</body>
</html>
