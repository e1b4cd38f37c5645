<?xml version="1.0"?>
<!-- Copies the merged document as it is, with its items sorted by StartTime. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template match="@*|node()">
    <xsl:copy>
      <xsl:apply-templates select="@*|node()"/>
    </xsl:copy>
  </xsl:template>
  <xsl:template match="Appointments">
    <xsl:copy>
      <xsl:apply-templates select="Appointment">
        <xsl:sort select="StartTime"/>
      </xsl:apply-templates>
    </xsl:copy>
  </xsl:template>
</xsl:stylesheet>
