<%@ Control Language="C#" AutoEventWireup="false" Inherits="Rss.Header" %>
<div><h1>My RSS Reader</h1></div>
