<?xml version="1.0" encoding="UTF-8"?>
<!-- MARCXML to MODS 3.4 (the editor's MODS export): title, names, publication, extent, subjects,
     notes, ISBN/ISSN, language and record id of each record. -->
<xsl:stylesheet version="1.0" xmlns:marc="http://www.loc.gov/MARC21/slim" xmlns="http://www.loc.gov/mods/v3" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" exclude-result-prefixes="marc">
  <xsl:output method="xml" indent="yes" encoding="UTF-8"/>
  <xsl:template match="/">
    <modsCollection>
      <xsl:for-each select="//marc:record">
        <mods version="3.4">
          <xsl:for-each select="marc:datafield[@tag='245']">
            <titleInfo>
              <title><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></title>
              <xsl:if test="marc:subfield[@code='b']"><subTitle><xsl:value-of select="normalize-space(marc:subfield[@code='b'])"/></subTitle></xsl:if>
            </titleInfo>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='100' or @tag='110' or @tag='700' or @tag='710']">
            <name>
              <xsl:attribute name="type"><xsl:choose><xsl:when test="@tag='110' or @tag='710'">corporate</xsl:when><xsl:otherwise>personal</xsl:otherwise></xsl:choose></xsl:attribute>
              <namePart><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></namePart>
              <xsl:if test="@tag='100' or @tag='110'"><role><roleTerm type="text">creator</roleTerm></role></xsl:if>
            </name>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='260' or @tag='264'][1]">
            <originInfo>
              <xsl:if test="marc:subfield[@code='a']"><place><placeTerm type="text"><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></placeTerm></place></xsl:if>
              <xsl:if test="marc:subfield[@code='b']"><publisher><xsl:value-of select="normalize-space(marc:subfield[@code='b'])"/></publisher></xsl:if>
              <xsl:if test="marc:subfield[@code='c']"><dateIssued><xsl:value-of select="normalize-space(marc:subfield[@code='c'])"/></dateIssued></xsl:if>
            </originInfo>
          </xsl:for-each>
          <xsl:if test="marc:controlfield[@tag='008']">
            <language><languageTerm type="code" authority="iso639-2b"><xsl:value-of select="substring(marc:controlfield[@tag='008'],36,3)"/></languageTerm></language>
          </xsl:if>
          <xsl:for-each select="marc:datafield[@tag='300']">
            <physicalDescription><extent><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></extent></physicalDescription>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='500' or @tag='520']">
            <note><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></note>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='600' or @tag='610' or @tag='650' or @tag='651']">
            <subject><topic><xsl:value-of select="normalize-space(marc:subfield[@code='a'])"/></topic></subject>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='020']/marc:subfield[@code='a']">
            <identifier type="isbn"><xsl:value-of select="normalize-space(.)"/></identifier>
          </xsl:for-each>
          <xsl:for-each select="marc:datafield[@tag='022']/marc:subfield[@code='a']">
            <identifier type="issn"><xsl:value-of select="normalize-space(.)"/></identifier>
          </xsl:for-each>
          <recordInfo><recordIdentifier><xsl:value-of select="marc:controlfield[@tag='001']"/></recordIdentifier></recordInfo>
        </mods>
      </xsl:for-each>
    </modsCollection>
  </xsl:template>
</xsl:stylesheet>
