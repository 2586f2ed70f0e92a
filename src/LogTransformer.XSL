<?xml version="1.0" encoding="utf-8"?>
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" />
  <xsl:template match="/logs">
    <html>
      <head>
        <title>CRR2008 Log</title>
        <link rel="stylesheet" type="text/css" href="LogTransformer.css" />
      </head>
      <body>
        <xsl:for-each select="file">
          <h1><xsl:value-of select="@path" /></h1>
          <table>
            <xsl:for-each select="line">
              <tr><td class="n"><xsl:value-of select="position()" /></td><td><xsl:value-of select="." /></td></tr>
            </xsl:for-each>
          </table>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
