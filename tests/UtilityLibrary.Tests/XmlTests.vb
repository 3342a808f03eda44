Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

''' <summary>
''' The XmlRoot namespace puts the serialized root in urn:court, which the round-trip test checks.
''' </summary>
<XmlRoot("Filing", Namespace:="urn:court")>
Public Class Filing
    Public CaseNumber As String
    Public Pages As Integer
End Class

''' <summary>
''' Party has no namespace of its own, so it shows how each deserialize overload treats a namespaced
''' root.
''' </summary>
Public Class Party
    Public Name As String
End Class

Public Class XmlTests
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()

    ''' <summary>
    ''' The {0} placeholder sets the type of Number, so the same schema can be written with int to
    ''' reject non-numeric case numbers or with string to accept them.
    ''' </summary>
    Private Const mstrSchema As String = "<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema' targetNamespace='urn:court' elementFormDefault='qualified'>" &
        "<xs:element name='Case'><xs:complexType><xs:sequence><xs:element name='Number' type='xs:{0}'/><xs:element name='Party' type='xs:string' minOccurs='0' maxOccurs='unbounded'/>" &
        "</xs:sequence></xs:complexType></xs:element></xs:schema>"

    ''' <summary>
    ''' The stylesheet matches a Case root in urn:court and emits one Name per Party, in document
    ''' order, inside a Parties element in urn:out.
    ''' </summary>
    Private Const mstrPartiesXsl As String = "<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform' xmlns:c='urn:court'>" &
        "<xsl:template match='/c:Case'><Parties xmlns='urn:out'><xsl:for-each select='c:Party'><Name><xsl:value-of select='.'/></Name></xsl:for-each></Parties></xsl:template></xsl:stylesheet>"

    ''' <summary>Writes e.g. Schemas\Court\Case.xsd under the TEST folder and returns its folder.</summary>
    Private Function WriteEnvFile(ByVal astrRelativePath As String, ByVal astrText As String) As String
        ' Splitting on backslashes and putting the run folder first lets Path.Combine supply the
        ' platform separator, so Schemas\Court\Case.xsd becomes three parts under mstrEnvFolder.
        Dim lstrPath As String = Path.Combine(astrRelativePath.Split("\"c).Prepend(mstrEnvFolder).ToArray())
        Directory.CreateDirectory(Path.GetDirectoryName(lstrPath))
        File.WriteAllText(lstrPath, astrText)
        Return Path.GetDirectoryName(lstrPath)
    End Function

    Private Shared Function CaseDoc(ByVal astrNumber As String, ByVal ParamArray astrParties() As String) As XmlDocument
        Dim lobjDoc As New XmlDocument
        ' Values are joined in without escaping, so callers must pass plain text with no markup
        ' characters.
        lobjDoc.LoadXml("<Case xmlns='urn:court'><Number>" & astrNumber & "</Number>" & String.Concat(astrParties.Select(Function(p) "<Party>" & p & "</Party>")) & "</Case>")
        Return lobjDoc
    End Function

    <Fact>
    Public Sub ObjectsSerializeAndDeserializeInEachForm()
        Dim lobjDoc As XmlDocument = Xml.SerializeObject(New Filing With {.CaseNumber = "2026-CV-17", .Pages = 3})
        Assert.Equal("urn:court", lobjDoc.DocumentElement.NamespaceURI)
        ' The string, XmlDocument and XmlNode overloads must all give the same values, and the
        ' CType selects the XmlNode overload.
        For Each lobjCopy As Filing In {Xml.DeSerializeXmlToType(lobjDoc.OuterXml, GetType(Filing)), Xml.DeSerializeXmlToType(lobjDoc, GetType(Filing)),
                                         Xml.DeSerializeXmlToType(CType(lobjDoc.DocumentElement, XmlNode), GetType(Filing))}
            Assert.Equal("2026-CV-17", lobjCopy.CaseNumber)
            Assert.Equal(3, lobjCopy.Pages)
        Next
        ' Only the string form lends the root's namespace to a type that has none of its own.
        lobjDoc.LoadXml("<Party xmlns='urn:court'><Name>Ann Lee</Name></Party>")
        Assert.Equal("Ann Lee", CType(Xml.DeSerializeXmlToType(lobjDoc.OuterXml, GetType(Party)), Party).Name)
        ' The document overload keeps the strict check, and the serializer rejects the unexpected
        ' root namespace.
        Assert.Throws(Of InvalidOperationException)(Function() Xml.DeSerializeXmlToType(lobjDoc, GetType(Party)))
        ' The reserved xml prefix is bound to NamespaceURI.
        lobjDoc.LoadXml("<Party xml:lang='fr'><Name>Ann Lee</Name></Party>")
        Assert.Equal("fr", lobjDoc.DocumentElement.GetAttribute("lang", Xml.NamespaceURI))
    End Sub

    <Fact>
    Public Sub DocumentsAreValidatedAgainstTheSchemasFolder()
        WriteEnvFile("Schemas\Court\Case.xsd", String.Format(mstrSchema, "int"))
        ' Given a file name and a subfolder under Schemas, a valid document yields Nothing rather
        ' than an error object.
        Assert.Null(Xml.ValidateXmlDocument(CaseDoc("42", "Ann Lee"), "Case.xsd", "Court"))
        ' An invalid document returns the schema exception instead of throwing it, because forty
        ' cannot be an int.
        Dim lobjError As XmlSchemaException = Xml.ValidateXmlDocument(CaseDoc("forty"), Xml.GetXmlSchema("Case.xsd", "Court"))
        Assert.Contains("'forty'", Xml.FormatXmlSchemaValidationErrorText(lobjError))
        Assert.Equal("bad LineNumber = 3, LinePosition = 17", Xml.FormatXmlSchemaValidationErrorText(New XmlSchemaException("bad", Nothing, 3, 17)))
    End Sub

    <Fact>
    Public Sub CachedSchemaIsReloadedOnlyWhenTimestampIsNewer()
        Dim lstrFolder As String = WriteEnvFile("Schemas\Cache\Case.xsd", String.Format(mstrSchema, "int"))
        ' Removing any timestamp.Xml left by an earlier run means no stale change marker is
        ' present before the first load.
        File.Delete(Path.Combine(lstrFolder, "timestamp.Xml"))
        ' The caller owns both caches and must pass the same pair on every call for the cached set
        ' to be reused.
        Dim lcolDates As New Collection, lcolSchemas As New Collection
        Dim lobjFirst As XmlSchemaSet = Xml.GetXmlSchema("Case.xsd", lcolDates, lcolSchemas, "Cache")
        WriteEnvFile("Schemas\Cache\Case.xsd", String.Format(mstrSchema, "string"))
        ' Rewriting the .xsd alone does not cause a reload, and the cached set comes back
        ' unchanged.
        Assert.Same(lobjFirst, Xml.GetXmlSchema("Case.xsd", lcolDates, lcolSchemas, "Cache"))
        ' A Changed time one minute ahead is newer than the cached date, which forces the next
        ' call to reload.
        File.WriteAllText(Path.Combine(lstrFolder, "timestamp.Xml"), "<Changed>" & Now.AddMinutes(1).ToString("yyyy-MM-dd HH:mm:ss") & "</Changed>")
        Dim lobjReloaded As XmlSchemaSet = Xml.GetXmlSchema("Case.xsd", lcolDates, lcolSchemas, "Cache")
        Assert.NotSame(lobjFirst, lobjReloaded)
        ' The reloaded set has Number as string, so forty now passes, which shows the rewritten
        ' file was read.
        Assert.Null(Xml.ValidateXmlDocument(CaseDoc("forty"), lobjReloaded))
        ' The two caches go together.
        Assert.ThrowsAny(Of Exception)(Function() Xml.GetXmlSchemaUsingFullPath(Path.Combine(lstrFolder, "Case.xsd"), lcolDates, Nothing))
    End Sub

    <Fact>
    Public Sub StylesheetsFromTheTransformsFolderTransformInEachForm()
        Dim lstrFolder As String = WriteEnvFile("Transforms\Court\Parties.xsl", mstrPartiesXsl)
        File.Delete(Path.Combine(lstrFolder, "timestamp.Xml"))
        Dim lobjDoc As XmlDocument = CaseDoc("42", "Ann Lee", "Bo Chan")
        Dim lobjResult As XmlDocument = Xml.TransformXmlDocument(lobjDoc, "Parties.xsl", "Court")
        ' The arguments are prefix and namespace pairs: o for the stylesheet output and c for the
        ' case input.
        Dim lobjNs As XmlNamespaceManager = Xml.CreateXmlNamespaceManager("o", "urn:out", "c", "urn:court")
        ' Name[2] is Bo Chan because the stylesheet keeps the parties in document order.
        Assert.Equal("Bo Chan", lobjResult.SelectSingleNode("/o:Parties/o:Name[2]", lobjNs).InnerText)

        Dim lobjStreamResult As New XmlDocument
        lobjStreamResult.Load(Xml.TransformXmlDocumentToMemStream(lobjDoc, "Parties.xsl", "Court"))
        Assert.Equal(lobjResult.OuterXml, lobjStreamResult.OuterXml)
        ' The string form writes Name without a prefix, since urn:out is the default namespace of
        ' the output.
        Assert.Contains("<Name>Ann Lee</Name><Name>Bo Chan</Name>", Xml.TransformXmlDocumentToString(lobjDoc, "Parties.xsl", "Court"))
        Assert.Equal(lobjResult.OuterXml, Xml.TransformXmlDocument(lobjDoc, Xml.GetXslTransform("Parties.xsl", "Court")).OuterXml)

        Dim lcolDates As New Collection, lcolTransforms As New Collection
        ' Transforms follow the same caller-owned cache and timestamp rule as schemas.
        Dim lobjCached As Xsl.XslCompiledTransform = Xml.GetXslTransform("Parties.xsl", lcolDates, lcolTransforms, "Court")
        Assert.Same(lobjCached, Xml.GetXslTransform("Parties.xsl", lcolDates, lcolTransforms, "Court"))
        File.WriteAllText(Path.Combine(lstrFolder, "timestamp.Xml"), "<Changed>" & Now.AddMinutes(1).ToString("yyyy-MM-dd HH:mm:ss") & "</Changed>")
        Assert.NotSame(lobjCached, Xml.GetXslTransform("Parties.xsl", lcolDates, lcolTransforms, "Court"))
    End Sub
End Class
