<?xml version="1.0" encoding="utf-8"?>
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template match="/Bestellung">
    <html>
      <body>
        <h1>Bestellung <xsl:value-of select="@id" /> von <xsl:value-of select="Kunde/Name" /></h1>
        <table border="1">
          <tr><th>ID</th><th>Name</th><th>Preis</th></tr>
          <xsl:for-each select="Produkte/Produkt">
            <tr><td><xsl:value-of select="@id" /></td><td><xsl:value-of select="Name" /></td><td><xsl:value-of select="Preis" /></td></tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
