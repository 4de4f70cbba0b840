<?xml version="1.0" encoding="utf-8"?>
<!-- Turns RssGenerator's intermediate document into RSS 0.91, writing only the elements present. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes" />
  <xsl:variable name="upper" select="'ABCDEFGHIJKLMNOPQRSTUVWXYZ'" />
  <xsl:variable name="lower" select="'abcdefghijklmnopqrstuvwxyz'" />

  <xsl:template match="/RSS">
    <rss version="0.91">
      <channel>
        <xsl:apply-templates select="Title|Link|Description|Language|Copyright|ManagingEditor|WebMaster|PubDate|LastBuildDate|Docs|Rating" />
        <xsl:apply-templates select="Image" />
        <xsl:apply-templates select="TextInput" />
        <xsl:apply-templates select="SkipDays" />
        <xsl:apply-templates select="SkipHours" />
        <xsl:apply-templates select="Items/Item" />
      </channel>
    </rss>
  </xsl:template>

  <xsl:template match="Item">
    <item><xsl:apply-templates select="Title|Link|Description" /></item>
  </xsl:template>

  <xsl:template match="TextInput">
    <textinput><xsl:apply-templates /></textinput>
  </xsl:template>

  <!-- The RSS name of an element: an all-capital name (TTL, URL) all in lower case, else its first
       letter in lower case. -->
  <xsl:template name="name">
    <xsl:choose>
      <xsl:when test="translate(name(), $upper, '') = ''"><xsl:value-of select="translate(name(), $upper, $lower)" /></xsl:when>
      <xsl:otherwise><xsl:value-of select="concat(translate(substring(name(), 1, 1), $upper, $lower), substring(name(), 2))" /></xsl:otherwise>
    </xsl:choose>
  </xsl:template>

  <!-- Any other element keeps its text or its child elements under its RSS name. -->
  <xsl:template match="*">
    <xsl:variable name="name"><xsl:call-template name="name" /></xsl:variable>
    <xsl:element name="{$name}"><xsl:apply-templates /></xsl:element>
  </xsl:template>
</xsl:stylesheet>
