<%@ Page Language="C#" AutoEventWireup="false" Inherits="Rss.rsshelper" %>
