<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.Manual" %>
<html>
<head><title>Manual</title></head>
<body>
<h1>Manual</h1>
</body>
</html>
