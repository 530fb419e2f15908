<?xml version="1.0" encoding="utf-8"?>
<!-- The financial summary as an Excel workbook (XML Spreadsheet 2003): cost of delivery, list
     price, profit margin and the anticipated net quote. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
    xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
  <xsl:output method="xml" indent="yes"/>
  <xsl:param name="v_report_name"/>
  <xsl:param name="v_legal"/>
  <xsl:template name="row">
    <xsl:param name="label"/>
    <xsl:param name="value"/>
    <Row>
      <Cell><Data ss:Type="String"><xsl:value-of select="$label"/></Data></Cell>
      <Cell><Data ss:Type="String"><xsl:value-of select="$value"/></Data></Cell>
    </Row>
  </xsl:template>
  <xsl:template match="/">
    <xsl:processing-instruction name="mso-application">progid="Excel.Sheet"</xsl:processing-instruction>
    <Workbook>
      <Worksheet ss:Name="Financial Summary">
        <Table>
          <xsl:call-template name="row"><xsl:with-param name="label" select="$v_report_name"/><xsl:with-param name="value" select="//ProjectInfo/ProjectName"/></xsl:call-template>
          <xsl:call-template name="row"><xsl:with-param name="label" select="'Cost of delivery'"/><xsl:with-param name="value" select="//Financial/costOfDelivery/TotalCost"/></xsl:call-template>
          <xsl:call-template name="row"><xsl:with-param name="label" select="'List price'"/><xsl:with-param name="value" select="//Financial/listPrice/TotalQuoteListPrice"/></xsl:call-template>
          <xsl:call-template name="row"><xsl:with-param name="label" select="'Profit margin'"/><xsl:with-param name="value" select="//Financial/profitMargin/ProfitMarginTotalAmount"/></xsl:call-template>
          <xsl:call-template name="row"><xsl:with-param name="label" select="'Sales discount %'"/><xsl:with-param name="value" select="//Financial/AnticipatedSalesDiscount"/></xsl:call-template>
          <xsl:call-template name="row"><xsl:with-param name="label" select="'Anticipated net quote'"/><xsl:with-param name="value" select="//Financial/AnticipatedNetQuotePrice"/></xsl:call-template>
        </Table>
      </Worksheet>
    </Workbook>
  </xsl:template>
</xsl:stylesheet>
