<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss._template" %>
<%@ Register TagPrefix="uc" TagName="Header" Src="Header.ascx" %>
<html>
<head><title>My RSS Reader</title></head>
<body>
<uc:Header id="Header1" runat="server" />
<asp:Label id="Label1" runat="server" />
</body>
</html>
