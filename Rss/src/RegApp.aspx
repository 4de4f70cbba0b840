<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.RegApp" %>
<html>
<head><title>Register</title></head>
<body>
<h1>Register</h1>
</body>
</html>
