<?xml version="1.0" encoding="utf-8"?>
<!-- The project notes as an Excel workbook (XML Spreadsheet 2003): a title row with the project
     name, a header row, then one row per note (type, title, details as plain text). -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
    xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
  <xsl:output method="xml" indent="yes"/>
  <xsl:param name="project_name"/>
  <xsl:template match="/">
    <xsl:processing-instruction name="mso-application">progid="Excel.Sheet"</xsl:processing-instruction>
    <Workbook>
      <Worksheet ss:Name="Project Notes">
        <Table>
          <Row><Cell><Data ss:Type="String"><xsl:value-of select="$project_name"/></Data></Cell></Row>
          <Row>
            <Cell><Data ss:Type="String">Note Type</Data></Cell>
            <Cell><Data ss:Type="String">Note Title</Data></Cell>
            <Cell><Data ss:Type="String">Details</Data></Cell>
          </Row>
          <xsl:for-each select="*/ProjectNotes">
            <Row>
              <Cell><Data ss:Type="String"><xsl:value-of select="project_type"/></Data></Cell>
              <Cell><Data ss:Type="String"><xsl:value-of select="project_title"/></Data></Cell>
              <Cell><Data ss:Type="String"><xsl:value-of select="project_details"/></Data></Cell>
            </Row>
          </xsl:for-each>
        </Table>
      </Worksheet>
    </Workbook>
  </xsl:template>
</xsl:stylesheet>
