<%@ Control Language="C#" AutoEventWireup="false" Inherits="Rss.Menu" %>
<asp:Label id="Label1" runat="server" /><br />
<asp:Label id="Label2" runat="server" /><br />
<asp:Label id="Label3" runat="server" /><br />
<asp:Label id="Label4" runat="server" /><br />
<asp:Label id="Label5" runat="server" /><br />
<asp:Label id="Label6" runat="server" /><br />
<asp:Label id="Label7" runat="server" /><br />
<asp:Label id="Label8" runat="server" /><br />
<asp:Label id="Label9" runat="server" />
