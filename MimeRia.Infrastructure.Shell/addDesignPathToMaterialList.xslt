<?xml version="1.0" encoding="utf-8"?>
<!-- Copies an imported material list and sets each detail's designPath to the imported file's name (parameter "filename");
     a detail without a design id gets its place in the list as design id, as ShopMate.xslt gives each member. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:param name="filename" />
  <xsl:template match="@*|node()">
    <xsl:copy><xsl:apply-templates select="@*|node()" /></xsl:copy>
  </xsl:template>
  <xsl:template match="materialListDetail">
    <xsl:copy>
      <designPath><xsl:value-of select="$filename" /></designPath>
      <xsl:if test="not(archicadID)"><archicadID><xsl:value-of select="count(preceding-sibling::materialListDetail) + 1" /></archicadID></xsl:if>
      <xsl:apply-templates select="@*|node()[not(self::designPath)]" />
    </xsl:copy>
  </xsl:template>
</xsl:stylesheet>
