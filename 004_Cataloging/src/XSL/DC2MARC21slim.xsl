<?xml version="1.0" encoding="UTF-8"?>
<!-- Dublin Core to MARCXML (the editor's import of an oai_dc, rdf or srw_dc file): one record per
     DC description, its elements in their MARC fields. -->
<xsl:stylesheet version="1.0" xmlns:dc="http://purl.org/dc/elements/1.1/" xmlns="http://www.loc.gov/MARC21/slim" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" exclude-result-prefixes="dc">
  <xsl:output method="xml" indent="yes" encoding="UTF-8"/>
  <xsl:template match="/">
    <collection>
      <xsl:for-each select="//*[dc:title]">
        <record>
          <leader>00000nam a2200000 a 4500</leader>
          <xsl:for-each select="dc:identifier[starts-with(translate(normalize-space(.),'ISBN:','isbn:'),'isbn') or string-length(translate(normalize-space(.),'-',''))=10 or string-length(translate(normalize-space(.),'-',''))=13]">
            <datafield tag="020" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="dc:language[1]">
            <datafield tag="041" ind1="0" ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="dc:creator[1]">
            <datafield tag="100" ind1="1" ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <datafield tag="245" ind1="1" ind2="0"><subfield code="a"><xsl:value-of select="normalize-space(dc:title[1])"/></subfield></datafield>
          <xsl:if test="dc:publisher or dc:date">
            <datafield tag="260" ind1=" " ind2=" ">
              <xsl:if test="dc:publisher"><subfield code="b"><xsl:value-of select="normalize-space(dc:publisher[1])"/></subfield></xsl:if>
              <xsl:if test="dc:date"><subfield code="c"><xsl:value-of select="normalize-space(dc:date[1])"/></subfield></xsl:if>
            </datafield>
          </xsl:if>
          <xsl:for-each select="dc:description">
            <datafield tag="520" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="dc:subject">
            <datafield tag="650" ind1=" " ind2="7"><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="dc:creator[position() &gt; 1] | dc:contributor">
            <datafield tag="700" ind1="1" ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="dc:identifier[starts-with(normalize-space(.),'http')]">
            <datafield tag="856" ind1="4" ind2="0"><subfield code="u"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
        </record>
      </xsl:for-each>
    </collection>
  </xsl:template>
</xsl:stylesheet>
