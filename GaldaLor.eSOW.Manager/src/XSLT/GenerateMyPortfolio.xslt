<?xml version="1.0" encoding="utf-8"?>
<!-- The My Portfolio node tree of a saved project (MainForm.createMyPortfolioDataNode): each row is
     a node (NodeType, ImgIndex, LabelPrefix, LabelValue, DataValue, HideNode), under the user
     selections or, where ResultData is true, the results; rows/row holds its children. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes"/>
  <xsl:template name="row">
    <xsl:param name="type"/>
    <xsl:param name="label"/>
    <xsl:param name="value"/>
    <xsl:param name="result" select="'false'"/>
    <row>
      <NodeType><xsl:value-of select="$type"/></NodeType>
      <ImgIndex>0</ImgIndex>
      <LabelPrefix><xsl:value-of select="$label"/></LabelPrefix>
      <LabelValue><xsl:value-of select="$value"/></LabelValue>
      <DataValue><xsl:value-of select="$value"/></DataValue>
      <HideNode>false</HideNode>
      <ResultData><xsl:value-of select="$result"/></ResultData>
    </row>
  </xsl:template>
  <xsl:template match="/">
    <root>
      <xsl:call-template name="row">
        <xsl:with-param name="type" select="'nodeCustomer'"/>
        <xsl:with-param name="label" select="'Customer: '"/>
        <xsl:with-param name="value" select="//CustomerInfo/CompanyName"/>
      </xsl:call-template>
      <xsl:call-template name="row">
        <xsl:with-param name="type" select="'nodeProject'"/>
        <xsl:with-param name="label" select="'Project: '"/>
        <xsl:with-param name="value" select="//ProjectInfo/ProjectName"/>
      </xsl:call-template>
      <xsl:call-template name="row">
        <xsl:with-param name="type" select="'nodeTotalCost'"/>
        <xsl:with-param name="label" select="'Cost: '"/>
        <xsl:with-param name="value" select="//Financial/costOfDelivery/TotalCost"/>
        <xsl:with-param name="result" select="'true'"/>
      </xsl:call-template>
      <xsl:call-template name="row">
        <xsl:with-param name="type" select="'nodeNetQuote'"/>
        <xsl:with-param name="label" select="'Anticipated net quote: '"/>
        <xsl:with-param name="value" select="//Financial/AnticipatedNetQuotePrice"/>
        <xsl:with-param name="result" select="'true'"/>
      </xsl:call-template>
    </root>
  </xsl:template>
</xsl:stylesheet>
