<?xml version="1.0" encoding="iso-8859-1"?>
<!-- Turns an Xconfig file into an HTML report of the instrument. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" />
  <xsl:template match="/XCONFIG">
    <html>
      <head>
        <title>8960 Configuration <xsl:value-of select="INSTRUMENT/@serialnumber" /></title>
      </head>
      <body>
        <xsl:for-each select="INSTRUMENT">
          <h1>8960 Configuration Report</h1>
          <table>
            <tr><th align="left">Serial Number</th><td><xsl:value-of select="@serialnumber" /></td></tr>
            <tr><th align="left">Host Name</th><td><xsl:value-of select="HOSTNAME" /></td></tr>
            <tr><th align="left">IP Address</th><td><xsl:value-of select="../@ip" /></td></tr>
            <tr><th align="left">Date</th><td><xsl:value-of select="../@generated" /></td></tr>
            <tr><th align="left">Current Test Application</th><td><xsl:value-of select="CURRENTAPP" /></td></tr>
            <tr>
              <th align="left">Options</th>
              <td>
                <xsl:for-each select="HWOPTIONS/OPTION">
                  <xsl:value-of select="." />
                  <xsl:if test="position() != last()">, </xsl:if>
                </xsl:for-each>
              </td>
            </tr>
            <xsl:for-each select="ROMS/ROM">
              <tr><th align="left"><xsl:value-of select="@id" /></th><td><xsl:value-of select="." /></td></tr>
            </xsl:for-each>
          </table>
          <h2>Boards</h2>
          <table border="1">
            <tr><th>Name</th><th>EEPROM</th><th>Part Number</th><th>Serial Number</th><th>Status</th></tr>
            <xsl:for-each select="BOARDS/BOARD">
              <tr>
                <td><xsl:value-of select="HWOBJ" /></td>
                <td><xsl:value-of select="EEPROM" /></td>
                <td><xsl:value-of select="PARTNUMBER" /></td>
                <td><xsl:value-of select="@serialnumber" /></td>
                <td><xsl:value-of select="STATUS" /></td>
              </tr>
            </xsl:for-each>
          </table>
          <h2>Licenses</h2>
          <table border="1">
            <tr><th>Model</th><th>Revision</th><th>Type</th><th>Expires</th></tr>
            <xsl:for-each select="LICENSES/LICENSE">
              <tr>
                <td><xsl:value-of select="MODELNUMBER" /></td>
                <td><xsl:value-of select="REVISION" /></td>
                <td><xsl:value-of select="TYPE" /></td>
                <td><xsl:value-of select="EXPIRES" /></td>
              </tr>
            </xsl:for-each>
          </table>
          <h2>Applications</h2>
          <table border="1">
            <tr><th>Model</th><th>Description</th><th>Revision</th></tr>
            <xsl:for-each select="APPLICATIONS/APPLICATION">
              <tr>
                <td><xsl:value-of select="MODELNUMBER" /></td>
                <td><xsl:value-of select="DESCRIPTION" /></td>
                <td><xsl:value-of select="REVISION" /></td>
              </tr>
            </xsl:for-each>
          </table>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
