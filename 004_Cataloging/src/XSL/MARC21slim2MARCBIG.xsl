<?xml version="1.0" encoding="UTF-8"?>
<!-- MARCXML to the element-per-tag MARC XML of the MARC DTDs (the editor's "DTD" export):
     mrcbfile/mrcbrec, the leader in mrcblead, each field as mrcbNNN with i1/i2 and each subfield as
     mrcbNNN-c. -->
<xsl:stylesheet version="1.0" xmlns:marc="http://www.loc.gov/MARC21/slim" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" exclude-result-prefixes="marc">
  <xsl:output method="xml" indent="yes" encoding="UTF-8" doctype-system="mrcbfile.dtd"/>
  <xsl:template match="/">
    <mrcbfile>
      <xsl:for-each select="//marc:record">
        <mrcbrec>
          <mrcblead><xsl:value-of select="marc:leader"/></mrcblead>
          <xsl:for-each select="marc:controlfield">
            <xsl:element name="{concat('mrcb', @tag)}"><xsl:value-of select="."/></xsl:element>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield">
            <xsl:variable name="tag" select="@tag"/>
            <xsl:element name="{concat('mrcb', @tag)}">
              <xsl:attribute name="i1"><xsl:value-of select="@ind1"/></xsl:attribute>
              <xsl:attribute name="i2"><xsl:value-of select="@ind2"/></xsl:attribute>
              <xsl:for-each select="marc:subfield">
                <xsl:element name="{concat('mrcb', $tag, '-', @code)}"><xsl:value-of select="."/></xsl:element>
              </xsl:for-each>
            </xsl:element>
          </xsl:for-each>
        </mrcbrec>
      </xsl:for-each>
    </mrcbfile>
  </xsl:template>
</xsl:stylesheet>
