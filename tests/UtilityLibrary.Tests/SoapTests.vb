Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class SoapTests
    ''' <summary>
    ''' SOAP 1.1 with WS-Addressing 1.0, used wherever a test does not name another version.
    ''' </summary>
    Private Const V As Soap.udtSoapMessageVersion = Soap.udtSoapMessageVersion.Soap11WSAddressing10

    Private Shared Function Element(ByVal astrXml As String) As XmlElement
        Dim lobjDoc As New XmlDocument
        lobjDoc.LoadXml(astrXml)
        Return lobjDoc.DocumentElement
    End Function

    Private Shared Function Text(ByVal aobjDoc As XmlDocument, ByVal astrXPath As String) As String
        ' The s and a prefixes are bound to the namespaces of the document's own SOAP version, so
        ' one XPath works for every version.
        Dim lobjNs As XmlNamespaceManager = Xml.CreateXmlNamespaceManager("s", Soap.NamespaceUri(Soap.GetSoapMessageVersion(aobjDoc)), "a", Soap.WsaNamespaceUri(Soap.GetSoapMessageVersion(aobjDoc)), "w", Soap.WsseNamespaceUri)
        Return aobjDoc.SelectSingleNode(astrXPath, lobjNs).InnerText
    End Function

    <Fact>
    Public Sub EnvelopeCarriesAddressingAndSecurityHeaders()
        ' The CaseId element is a reference parameter of the To address; the envelope below copies
        ' it into the header.
        Dim lobjTo As XmlDocument = Soap.CreateEndpointReference("http://127.0.0.1:18301/court", V, "", Element("<P><CaseId xmlns='urn:court'>17</CaseId></P>"))
        Dim lobjEnvelope As XmlDocument = Soap.CreateSoapEnvelope("urn:court/Ping", lobjTo.DocumentElement, V, Element("<Ping xmlns='urn:court'/>"), Nothing,
            Soap.CreateSecurityUsernameToken("clerk", "pw", V).DocumentElement, "uuid:1",
            Soap.CreateEndpointReference("http://127.0.0.1:18301/reply", V).DocumentElement,
            Soap.CreateEndpointReference("http://127.0.0.1:18301/fault", V).DocumentElement,
            Soap.CreateEndpointReference("urn:clerk", V).DocumentElement)

        Assert.Equal(V, Soap.GetSoapMessageVersion(lobjEnvelope))
        Assert.Equal("17", Text(lobjEnvelope, "//s:Header/*[local-name()='CaseId']"))
        Assert.Equal("http://127.0.0.1:18301/court", Text(lobjEnvelope, "//s:Header/a:To"))
        Assert.Equal("urn:clerk", Text(lobjEnvelope, "//s:Header/a:From/a:Address"))
        Assert.Equal("clerk", Text(lobjEnvelope, "//s:Header/w:Security/w:UsernameToken/w:Username"))
        ' mustUnderstand is an attribute in the SOAP envelope namespace, set to "1" on the
        ' Security header.
        Assert.Equal("1", Text(lobjEnvelope, "//s:Header/w:Security/@s:mustUnderstand"))
        Assert.Equal("http://127.0.0.1:18301/reply", Soap.GetReplyEndpointReference(lobjEnvelope).FirstChild.InnerText)
        ' With True the fault address is returned instead of the reply address.
        Assert.Equal("http://127.0.0.1:18301/fault", Soap.GetReplyEndpointReference(lobjEnvelope, True).FirstChild.InnerText)

        ' A reference rewritten for the August 2004 addressing keeps its parameters as ReferenceProperties.
        Dim lobjOld As XmlDocument = Soap.CreateEndpointReference(lobjTo.DocumentElement, Soap.GetSoapMessageVersion("Soap12WSAddressingAugust2004"))
        Assert.Equal(Soap.WsaNamespaceUri("Soap12WSAddressingAugust2004"), lobjOld.DocumentElement.NamespaceURI)
        ' Under the August 2004 namespace the CaseId parameter sits inside ReferenceProperties.
        Assert.Equal("17", lobjOld.SelectSingleNode("/*/*[local-name()='ReferenceProperties']/*").InnerText)
    End Sub

    <Fact>
    Public Sub FaultsFollowTheSoapVersion()
        ' The fault code text "app:BadCase;urn:app" is split at the semicolon into a prefixed code
        ' and the namespace bound to that prefix.
        Dim lobjFault11 As XmlDocument = Soap.CreateSoapFault(Soap.udtSoapMessageVersion.Soap11, Soap.udtSoapCodes.Sender, "Bad case", Soap.udtSoapRoles.RoleNone, "no such case", "app:BadCase;urn:app")
        Assert.Equal("http://schemas.xmlsoap.org/ws/2004/08/addressing/fault", Text(lobjFault11, "//s:Header/a:Action"))
        Assert.Equal("app:BadCase", Text(lobjFault11, "//s:Fault/faultcode"))
        Assert.Equal("urn:app", lobjFault11.SelectSingleNode("//faultcode").GetNamespaceOfPrefix("app"))
        ' A string detail is wrapped in a DetailString element.
        Assert.Equal("no such case", Text(lobjFault11, "//s:Fault/detail/DetailString"))

        Dim lobjDetail As New XmlDocument
        lobjDetail.LoadXml("<Missing xmlns='urn:court'>CaseNumber</Missing>")
        ' The fault's endpoint reference becomes the header's To address, and "uuid:2" is written
        ' as RelatesTo.
        Dim lobjFault12 As XmlDocument = Soap.CreateSoapFault(Soap.udtSoapMessageVersion.Soap12WSAddressing10, Soap.udtSoapCodes.Receiver, "Down", Soap.udtSoapRoles.RoleUltimateReceiver, lobjDetail,
            "", "urn:node1", Soap.CreateEndpointReference("http://127.0.0.1:18301/fault", Soap.udtSoapMessageVersion.Soap12WSAddressing10).DocumentElement, "uuid:2")
        Assert.Equal("soap:Receiver", Text(lobjFault12, "//s:Fault/s:Code/s:Value"))
        Assert.Equal("urn:node1", Text(lobjFault12, "//s:Fault/s:Node"))
        ' RoleUltimateReceiver is written as the SOAP 1.2 ultimate-receiver role URI.
        Assert.Equal("http://www.w3.org/2003/05/soap-envelope/role/ultimateReceiver", Text(lobjFault12, "//s:Fault/s:Role"))
        Assert.Equal("CaseNumber", Text(lobjFault12, "//s:Fault/s:Detail/*[local-name()='Missing']"))
        Assert.Equal("http://127.0.0.1:18301/fault", Text(lobjFault12, "//s:Header/a:To"))
        Assert.Equal("uuid:2", Text(lobjFault12, "//s:Header/a:RelatesTo"))

        ' Under SOAP 1.2 a fault code with no prefix is refused.
        Assert.ThrowsAny(Of Exception)(Function() Soap.CreateSoapFault(Soap.udtSoapMessageVersion.Soap12, Soap.udtSoapCodes.Sender, "x", Soap.udtSoapRoles.RoleNone, "", "BadCase;urn:app"))
    End Sub

    <Fact>
    Public Sub SendHttpPostsToTheToAddressAndReturnsTheReply()
        Using lobjListener As New HttpListener
            ' The listener prefix covers the /court/ping address that SendHttp posts to.
            lobjListener.Prefixes.Add("http://127.0.0.1:18301/court/")
            lobjListener.Start()
            ' The server task answers a single request; its reply holds non-ASCII text, so
            ' decoding of the reply is checked.
            Dim lobjServer As Task(Of String) = Task.Run(
                Function()
                    Dim lobjContext As HttpListenerContext = lobjListener.GetContext()
                    Dim lstrRequest As String = New StreamReader(lobjContext.Request.InputStream).ReadToEnd()
                    Dim lbytReply As Byte() = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s='http://schemas.xmlsoap.org/soap/envelope/'><s:Body><Pong>" &
                        lobjContext.Request.Headers("SOAPAction") & " " & lobjContext.Request.ContentType & "</Pong><Clerk>Zoë Müller</Clerk></s:Body></s:Envelope>")
                    lobjContext.Response.OutputStream.Write(lbytReply, 0, lbytReply.Length)
                    lobjContext.Response.Close()
                    Return lstrRequest
                End Function)
            Dim lobjTo As XmlDocument = Soap.CreateEndpointReference("http://127.0.0.1:18301/court/ping", V)
            Dim lobjReply As XmlDocument = Soap.SendHttp(Soap.CreateSoapEnvelope("urn:court/Ping", lobjTo.DocumentElement, V, Element("<Ping xmlns='urn:court'>17 José Núñez</Ping>")))
            ' The SOAPAction header is sent in quotes, and the content type names UTF-8.
            Assert.Equal("""urn:court/Ping"" text/xml;charset=UTF-8", lobjReply.SelectSingleNode("//Pong").InnerText)
            Assert.Equal("Zoë Müller", lobjReply.SelectSingleNode("//Clerk").InnerText)
            ' The request's non-ASCII body reaches the server unchanged, so it is encoded as UTF-8
            ' on the way out as well.
            Assert.Contains("<Ping xmlns=""urn:court"">17 José Núñez</Ping>", lobjServer.Result)
        End Using
    End Sub
End Class
