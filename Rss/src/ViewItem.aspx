<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.ViewItem" %>
<html>
<head><title>RSS Item</title></head>
<body>
<h1><asp:Literal id="lTitle" runat="server" /></h1>
<div><asp:Literal id="lOutput" runat="server" /></div>
<asp:Literal id="ltButton" runat="server" />
<asp:Literal id="lbButton2" runat="server" />
</body>
</html>
