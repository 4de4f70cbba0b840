<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.redirect" %>
<html>
<head><title>Downloading Feed</title></head>
<body>
<asp:Label id="lblwait" runat="server" Text="Please wait" />
</body>
</html>
