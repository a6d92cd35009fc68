<?xml version="1.0" encoding="UTF-8"?>
<!-- Plain view of an electronic invoice (FatturaPA 1.2): each element with its value, nested as in the file. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="UTF-8"/>
  <xsl:template match="/">
    <html><body style="font-family:sans-serif;font-size:12px"><xsl:apply-templates select="*"/></body></html>
  </xsl:template>
  <xsl:template match="*">
    <div style="margin-left:12px">
      <b><xsl:value-of select="local-name()"/></b>
      <xsl:if test="not(*)">: <xsl:value-of select="."/></xsl:if>
      <xsl:apply-templates select="*"/>
    </div>
  </xsl:template>
</xsl:stylesheet>
