<?xml version="1.0" encoding="UTF-8"?>
<!-- Templates the generated MARC21slim2NorvilorDC.xsl imports: subfieldSelect joins the subfields
     of the current field whose codes appear in $codes, separated by $delimeter. -->
<xsl:stylesheet version="1.0" xmlns:marc="http://www.loc.gov/MARC21/slim" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template name="subfieldSelect">
    <xsl:param name="codes" select="'abcdefghijklmnopqrstuvwxyz'"/>
    <xsl:param name="delimeter" select="' '"/>
    <xsl:for-each select="marc:subfield[contains($codes, @code)]">
      <xsl:if test="position() &gt; 1"><xsl:value-of select="$delimeter"/></xsl:if>
      <xsl:value-of select="text()"/>
    </xsl:for-each>
  </xsl:template>
</xsl:stylesheet>
