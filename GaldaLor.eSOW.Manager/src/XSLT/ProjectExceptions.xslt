<?xml version="1.0" encoding="utf-8"?>
<!-- The project exceptions as an Excel workbook (XML Spreadsheet 2003): one sheet of exclusions
     and one of assumptions, each with the project name, a header row and a row per entry. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
    xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
  <xsl:output method="xml" indent="yes"/>
  <xsl:param name="project_name"/>
  <xsl:template match="/">
    <xsl:processing-instruction name="mso-application">progid="Excel.Sheet"</xsl:processing-instruction>
    <Workbook>
      <xsl:call-template name="sheet">
        <xsl:with-param name="title" select="'Exclusions'"/>
        <xsl:with-param name="rows" select="*/Exclusions"/>
      </xsl:call-template>
      <xsl:call-template name="sheet">
        <xsl:with-param name="title" select="'Assumptions'"/>
        <xsl:with-param name="rows" select="*/Assumptions"/>
      </xsl:call-template>
    </Workbook>
  </xsl:template>
  <!-- Each entry: its category (first column) and its text (second). -->
  <xsl:template name="sheet">
    <xsl:param name="title"/>
    <xsl:param name="rows"/>
    <Worksheet ss:Name="{$title}">
      <Table>
        <Row><Cell><Data ss:Type="String"><xsl:value-of select="$project_name"/></Data></Cell></Row>
        <Row>
          <Cell><Data ss:Type="String">Category</Data></Cell>
          <Cell><Data ss:Type="String"><xsl:value-of select="$title"/></Data></Cell>
        </Row>
        <xsl:for-each select="$rows">
          <Row>
            <Cell><Data ss:Type="String"><xsl:value-of select="*[1]"/></Data></Cell>
            <Cell><Data ss:Type="String"><xsl:value-of select="*[2]"/></Data></Cell>
          </Row>
        </xsl:for-each>
      </Table>
    </Worksheet>
  </xsl:template>
</xsl:stylesheet>
