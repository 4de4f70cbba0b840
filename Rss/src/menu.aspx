<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.menu1" %>
