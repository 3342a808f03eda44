<?xml version="1.0" encoding="utf-8"?>
<!-- Copies the document without its empty elements (no content and no attributes).
     Compiled into the type Util_Remove_Empty_Tags_xsl when the library is built. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template match="node()|@*">
    <xsl:copy>
      <xsl:apply-templates select="node()|@*"/>
    </xsl:copy>
  </xsl:template>
  <xsl:template match="*[not(node()) and not(@*)]"/>
</xsl:stylesheet>
