<?xml version="1.0" encoding="utf-8"?>
<!-- The deliverables list (Word 2003 XML): the project's deliverables. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" xmlns:w="http://schemas.microsoft.com/office/word/2003/wordml">
  <xsl:output method="xml" indent="yes"/>
  <xsl:param name="v_report_name"/>
  <xsl:param name="v_legal"/>
  <xsl:template name="p">
    <xsl:param name="text"/>
    <w:p><w:r><w:t><xsl:value-of select="$text"/></w:t></w:r></w:p>
  </xsl:template>
  <xsl:template match="/">
    <xsl:processing-instruction name="mso-application">progid="Word.Document"</xsl:processing-instruction>
    <w:wordDocument>
      <w:body>
        <xsl:call-template name="p"><xsl:with-param name="text" select="concat($v_report_name, ': ', //ProjectInfo/ProjectName)"/></xsl:call-template>
        <xsl:call-template name="p"><xsl:with-param name="text" select="concat('Customer: ', //CustomerInfo/CompanyName)"/></xsl:call-template>
        <xsl:for-each select="//ScopeDeliverables//deliverable">
          <xsl:call-template name="p"><xsl:with-param name="text" select="name"/></xsl:call-template>
        </xsl:for-each>
      </w:body>
    </w:wordDocument>
  </xsl:template>
</xsl:stylesheet>
