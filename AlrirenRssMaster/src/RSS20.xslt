<?xml version="1.0" encoding="utf-8"?>
<!-- Turns RssGenerator's intermediate document into RSS 2.0, writing only the elements present. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes" />
  <xsl:variable name="upper" select="'ABCDEFGHIJKLMNOPQRSTUVWXYZ'" />
  <xsl:variable name="lower" select="'abcdefghijklmnopqrstuvwxyz'" />

  <xsl:template match="/RSS">
    <rss version="2.0">
      <channel>
        <xsl:apply-templates select="Title|Link|Description|Language|Copyright|ManagingEditor|WebMaster|PubDate|LastBuildDate" />
        <xsl:apply-templates select="Categories/Category" />
        <xsl:apply-templates select="Generator" />
        <xsl:apply-templates select="Docs" />
        <xsl:apply-templates select="Cloud" />
        <xsl:apply-templates select="TTL" />
        <xsl:apply-templates select="Image" />
        <xsl:apply-templates select="Rating" />
        <xsl:apply-templates select="TextInput" />
        <xsl:apply-templates select="SkipHours" />
        <xsl:apply-templates select="SkipDays" />
        <xsl:apply-templates select="Items/Item" />
      </channel>
    </rss>
  </xsl:template>

  <xsl:template match="Item">
    <item>
      <xsl:apply-templates select="Title|Link|Description|Author" />
      <xsl:apply-templates select="Categories/Category" />
      <xsl:apply-templates select="Comments" />
      <xsl:apply-templates select="Enclosure|GUID" />
      <xsl:apply-templates select="PubDate" />
      <xsl:apply-templates select="Source" />
    </item>
  </xsl:template>

  <xsl:template match="Category">
    <category>
      <xsl:for-each select="@Domain"><xsl:attribute name="domain"><xsl:value-of select="." /></xsl:attribute></xsl:for-each>
      <xsl:value-of select="." />
    </category>
  </xsl:template>

  <!-- These carry their values as attributes, and their Value, if any, as text. -->
  <xsl:template match="Cloud|Enclosure|GUID|Source">
    <xsl:variable name="name"><xsl:call-template name="name" /></xsl:variable>
    <xsl:element name="{$name}">
      <xsl:apply-templates select="*[name() != 'Value']" mode="attribute" />
      <xsl:value-of select="Value" />
    </xsl:element>
  </xsl:template>

  <xsl:template match="*" mode="attribute">
    <xsl:variable name="name"><xsl:call-template name="name" /></xsl:variable>
    <xsl:attribute name="{$name}"><xsl:value-of select="." /></xsl:attribute>
  </xsl:template>

  <xsl:template match="IsPermaLink" mode="attribute">
    <xsl:attribute name="isPermaLink"><xsl:value-of select="translate(., $upper, $lower)" /></xsl:attribute>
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
