<%@ Application Inherits="Rss.Global" %>
