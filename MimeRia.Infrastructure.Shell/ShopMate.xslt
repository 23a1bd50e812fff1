<?xml version="1.0" encoding="utf-8"?>
<!-- Converts a ShopMate import (root ShopMateImport: Project, Level, and Member elements with Label, ProductID,
     Description, Quantity, Length in millimetres and optional Cuttable) into the import schema's material list;
     each member's place in the file is its design id, and its length text is feet, inches and sixteenths (5' 3 7/16"). -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" xmlns:sm="http://www.TrusJoist.com/ShopMate" exclude-result-prefixes="sm">
  <xsl:template match="/sm:ShopMateImport">
    <xs:materialListImport xmlns:xs="http://www/JalraRix.com/TJ-OptiFab/import">
      <materialList>
        <materialListHeader>
          <projectInformation><xsl:value-of select="sm:Project" /></projectInformation>
          <planLevel><xsl:value-of select="sm:Level" /></planLevel>
        </materialListHeader>
        <xsl:for-each select="sm:Member">
          <materialListDetail>
            <archicadID><xsl:value-of select="position()" /></archicadID>
            <plotLabel><xsl:value-of select="sm:Label" /></plotLabel>
            <productDetail>
              <productIDsource>ShopMate</productIDsource>
              <productID><xsl:value-of select="sm:ProductID" /></productID>
              <productDescription><xsl:value-of select="sm:Description" /></productDescription>
              <isCuttable><xsl:value-of select="not(sm:Cuttable = 'false')" /></isCuttable>
              <isBlocking>false</isBlocking>
            </productDetail>
            <productQuantity><xsl:value-of select="sm:Quantity" /></productQuantity>
            <lengthDetail>
              <unitOfMeasurement>millimeter</unitOfMeasurement>
              <xsl:variable name="sixteenths" select="round(sm:Length div 25.4 * 16)" />
              <lengthDescription><xsl:value-of select="concat(floor($sixteenths div 192), &quot;' &quot;, floor($sixteenths mod 192 div 16), substring(concat(' ', $sixteenths mod 16, '/16'), 1, 99 * ($sixteenths mod 16 &gt; 0)), '&quot;')" /></lengthDescription>
              <decimalLength><xsl:value-of select="sm:Length" /></decimalLength>
            </lengthDetail>
          </materialListDetail>
        </xsl:for-each>
      </materialList>
    </xs:materialListImport>
  </xsl:template>
</xsl:stylesheet>
