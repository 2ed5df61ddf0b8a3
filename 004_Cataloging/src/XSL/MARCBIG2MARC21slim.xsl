<?xml version="1.0" encoding="UTF-8"?>
<!-- The element-per-tag MARC XML of the MARC DTDs (mrcbfile, as the "DTD" export writes it) back
     to MARCXML. -->
<xsl:stylesheet version="1.0" xmlns="http://www.loc.gov/MARC21/slim" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes" encoding="UTF-8"/>
  <xsl:template match="/">
    <collection>
      <xsl:for-each select="//mrcbrec">
        <record>
          <leader><xsl:value-of select="mrcblead"/></leader>
          <xsl:for-each select="*[starts-with(name(), 'mrcb') and string-length(name()) = 7 and name() != 'mrcbrec']">
            <xsl:variable name="tag" select="substring(name(), 5, 3)"/>
            <xsl:choose>
              <xsl:when test="$tag &lt; '010'">
                <controlfield tag="{$tag}"><xsl:value-of select="."/></controlfield>
              </xsl:when>
              <xsl:otherwise>
                <datafield tag="{$tag}" ind1="{@i1}" ind2="{@i2}">
                  <xsl:for-each select="*">
                    <subfield code="{substring-after(name(), '-')}"><xsl:value-of select="."/></subfield>
                  </xsl:for-each>
                </datafield>
              </xsl:otherwise>
            </xsl:choose>
          </xsl:for-each>
        </record>
      </xsl:for-each>
    </collection>
  </xsl:template>
</xsl:stylesheet>
