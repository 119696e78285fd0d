<?xml version="1.0" encoding="iso-8859-1"?>
<!-- Turns an Xconfig file into HTML in the layout of the instrument's own iconfig page. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" />
  <xsl:template match="/XCONFIG">
    <html>
      <head>
        <title>Instrument Configuration</title>
      </head>
      <body>
        <xsl:for-each select="INSTRUMENT">
          <p>Instrument web page: http://<xsl:value-of select="../@ip" />/</p>
          <div><xsl:value-of select="HOSTNAME" /></div>
          <div>Serial Number: <xsl:value-of select="@serialnumber" /></div>
          <div>Current Test Application: <xsl:value-of select="CURRENTAPP" /></div>
          <div>Instrument Options Installed: <xsl:for-each select="HWOPTIONS/OPTION">
              <xsl:value-of select="." />
              <xsl:if test="position() != last()">, </xsl:if>
            </xsl:for-each>
          </div>
          <xsl:for-each select="ROMS/ROM">
            <div><xsl:value-of select="@id" />: <xsl:value-of select="normalize-space(.)" /></div>
          </xsl:for-each>
          <p>Hardware Configuration</p>
          <xsl:for-each select="BOARDS/BOARD">
            <div>Board ID <xsl:value-of select="position()" /></div>
            <div>EEPROM Name: <xsl:value-of select="EEPROM" /></div>
            <div>HwObj Name: <xsl:value-of select="HWOBJ" /></div>
            <div>P/N: <xsl:value-of select="PARTNUMBER" /></div>
            <div>S/N: <xsl:value-of select="@serialnumber" /></div>
            <div>Status: <xsl:value-of select="STATUS" /></div>
          </xsl:for-each>
          <p>End of configuration</p>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
