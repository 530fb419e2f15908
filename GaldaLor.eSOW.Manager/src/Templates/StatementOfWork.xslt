<?xml version="1.0" encoding="utf-8"?>
<!-- The statement of work (Word 2003 XML): the project, its SOW number, summary, scope, exclusions, assumptions and the legal text of the customer's country ($v_legal). -->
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
        <xsl:call-template name="p"><xsl:with-param name="text" select="concat('SOW #: ', //serviceOrderRequirements/SowNumber)"/></xsl:call-template>
        <xsl:call-template name="p"><xsl:with-param name="text" select="//TextExecutiveSummary"/></xsl:call-template>
        <xsl:for-each select="//ScopeSubTasks//subtask">
          <xsl:call-template name="p"><xsl:with-param name="text" select="name"/></xsl:call-template>
        </xsl:for-each>
        <xsl:for-each select="//listOfExclusions/*">
          <xsl:call-template name="p"><xsl:with-param name="text" select="concat('Excluded: ', *[3])"/></xsl:call-template>
        </xsl:for-each>
        <xsl:for-each select="//listOfAssumptions/*">
          <xsl:call-template name="p"><xsl:with-param name="text" select="concat('Assumed: ', *[3])"/></xsl:call-template>
        </xsl:for-each>
        <xsl:for-each select="document($v_legal)//para">
          <xsl:call-template name="p"><xsl:with-param name="text" select="."/></xsl:call-template>
        </xsl:for-each>
      </w:body>
    </w:wordDocument>
  </xsl:template>
</xsl:stylesheet>
