<?xml version="1.0" encoding="utf-8"?>
<!-- Copies an imported material list and sets each detail's designPath to the imported file's name (parameter "filename"). -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:param name="filename" />
  <xsl:template match="@*|node()">
    <xsl:copy><xsl:apply-templates select="@*|node()" /></xsl:copy>
  </xsl:template>
  <xsl:template match="materialListDetail">
    <xsl:copy>
      <designPath><xsl:value-of select="$filename" /></designPath>
      <xsl:apply-templates select="@*|node()[not(self::designPath)]" />
    </xsl:copy>
  </xsl:template>
</xsl:stylesheet>
