<?xml version="1.0" encoding="UTF-8"?>
<!-- MODS to MARCXML (the editor's import of a modsCollection file): the elements the MODS export
     writes go back to their MARC fields. -->
<xsl:stylesheet version="1.0" xmlns:mods="http://www.loc.gov/mods/v3" xmlns="http://www.loc.gov/MARC21/slim" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" exclude-result-prefixes="mods">
  <xsl:output method="xml" indent="yes" encoding="UTF-8"/>
  <xsl:template match="/">
    <collection>
      <xsl:for-each select="//mods:mods">
        <record>
          <leader>00000nam a2200000 a 4500</leader>
          <xsl:for-each select="mods:language/mods:languageTerm[1]">
            <controlfield tag="008"><xsl:value-of select="concat('000000s        th            000 0 ', substring(concat(normalize-space(.),'   '),1,3), ' d')"/></controlfield>
          </xsl:for-each>
          <xsl:for-each select="mods:identifier[@type='isbn']">
            <datafield tag="020" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:identifier[@type='issn']">
            <datafield tag="022" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:name[mods:role/mods:roleTerm='creator'][1]">
            <datafield tag="{concat('1', substring('01', 1 + (@type='corporate'), 1), '0')}" ind1="1" ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(mods:namePart)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:titleInfo[1]">
            <datafield tag="245" ind1="1" ind2="0">
              <subfield code="a"><xsl:value-of select="normalize-space(mods:title)"/></subfield>
              <xsl:if test="mods:subTitle"><subfield code="b"><xsl:value-of select="normalize-space(mods:subTitle)"/></subfield></xsl:if>
            </datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:originInfo[1]">
            <datafield tag="260" ind1=" " ind2=" ">
              <xsl:if test="mods:place/mods:placeTerm"><subfield code="a"><xsl:value-of select="normalize-space(mods:place/mods:placeTerm)"/></subfield></xsl:if>
              <xsl:if test="mods:publisher"><subfield code="b"><xsl:value-of select="normalize-space(mods:publisher)"/></subfield></xsl:if>
              <xsl:if test="mods:dateIssued"><subfield code="c"><xsl:value-of select="normalize-space(mods:dateIssued)"/></subfield></xsl:if>
            </datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:physicalDescription/mods:extent">
            <datafield tag="300" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:note">
            <datafield tag="500" ind1=" " ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:subject/mods:topic">
            <datafield tag="650" ind1=" " ind2="7"><subfield code="a"><xsl:value-of select="normalize-space(.)"/></subfield></datafield>
          </xsl:for-each>
          <xsl:for-each select="mods:name[not(mods:role/mods:roleTerm='creator')]">
            <datafield tag="{concat('7', substring('01', 1 + (@type='corporate'), 1), '0')}" ind1="1" ind2=" "><subfield code="a"><xsl:value-of select="normalize-space(mods:namePart)"/></subfield></datafield>
          </xsl:for-each>
        </record>
      </xsl:for-each>
    </collection>
  </xsl:template>
</xsl:stylesheet>
