<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.Titles" %>
<html>
<head><title>Titles</title></head>
<body>
<asp:Literal id="ltData" runat="server" />
</body>
</html>
